' Reports whether a folder exists and, when a file name is given, whether that file exists in it.
' On failure it fills the shared DialogMessage with a path-not-found or file-not-found text,
' showing the path as a FuncFolderResolution outline. It shows that message only when
' ResultMessage is True.
Imports System.IO
Module FunctionPathFileExistsCheck
    Public Function FuncPathFileExistsCheck(ByVal CallModule As String, ByVal CheckPathName As String, ByVal CheckFileName As String, ByVal ResultMessage As Boolean) As Boolean

        Dim exists As Boolean = False

        If Directory.Exists(CheckPathName) Then
            ' An empty CheckFileName checks the folder alone.
            If CheckFileName = "" Then
                exists = True
            Else
                If File.Exists(CheckPathName & "\" & CheckFileName) Then
                    exists = True
                Else
                    DialogMessage = "指定されたファイルが見つかりません。 " & vbCrLf & vbCrLf & "パス名" _
                                    & vbCrLf & FuncFolderResolution("FormMain.FormMainLoad", CheckPathName, "", 2, 2) _
                                    & vbCrLf & vbCrLf & "ファイル名" & vbCrLf & "    " & CheckFileName
                End If
            End If
        Else
            DialogMessage = "指定されたパスが見つかりません。 " & vbCrLf & vbCrLf & "パス名" _
                            & vbCrLf & FuncFolderResolution("FormMain.FormMainLoad", CheckPathName, "", 2, 2)
        End If

        ' DialogMessage is still overwritten when ResultMessage is False, so callers can show it
        ' themselves.
        If exists = False And ResultMessage = True Then
            DialogAnswer = MsgBox(DialogMessage, vbExclamation + vbOKOnly, DialogTitle)
        End If

        Return exists

    End Function
End Module
