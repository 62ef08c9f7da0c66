''' <summary>
''' Writes error entries to a Shift_JIS text file on the desktop, naming the file on first use and
''' again whenever the current file has gone. The first entry of a run is preceded by DialogTitle
''' and a blank line, and a write failure ends the program.
''' </summary>
Module ModuleLogErrorOut
    ''' <summary>
    ''' Taken once, in English, when the module is first used, not for each file.
    ''' </summary>
    Private DayOfWeek As String = System.DateTime.Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

    Public LogErrorOutPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    Public LogErrorOutFileName As String = ""

    Private HeaderOutFlag As Boolean = False

    Public Sub LogErrorOut(CallModule As String, LogErrorOutData As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        ' An empty name makes the path end in a separator, which File.Exists reports as missing,
        ' so the first call also reaches the rebuild below.
        If System.IO.File.Exists(LogErrorOutPathName & "\" & LogErrorOutFileName) = False Then
            LogErrorOutFileName = ""
        End If
        If LogErrorOutFileName = "" Then
            LogErrorOutFileName = DialogTitlePrefix & ProgramTitle & " " & ModuleName & " " & ComputerName & " " & UserName & " " & Format(Now, "yyyy_MM_dd") & " " & DayOfWeek & " " & Format(Now, "HH_mm_ss") & ".txt"
        End If
        Try
            Dim writer As New System.IO.StreamWriter(LogErrorOutPathName & "\" & LogErrorOutFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))
            If HeaderOutFlag = False Then
                HeaderOutFlag = True
                writer.Write(DialogTitle & vbCrLf)
                writer.Write(vbCrLf)
            End If
            ' Separator lines starting with six dashes are written without the timestamp.
            If Left(LogErrorOutData, 6) = "------" Then
                writer.Write(CallModule & "  " & LogErrorOutData & vbCrLf)
            Else
                writer.Write(Format(Now, "yyyy/MM/dd") & "  " & System.DateTime.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & "  " & LogErrorOutData & vbCrLf)
            End If
            writer.Close()
        Catch ex As Exception
            DialogMessage = DialogTitle & vbCrLf & vbCrLf & "エラー出力中 に エラーが発生しました。" & vbCrLf & vbCrLf & " ■ ModuleName = " & ModuleName & " LineNumber = 68 , " & FuncCurrentLineNumberGet(77) & vbCrLf & ex.Message
            ' Whatever button is chosen, End then terminates the process.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.RetryCancel)
            End
        End Try
    End Sub

End Module
