Imports System.IO
Module FunctionFileNameGeneration
    Public Function FuncFileNameGeneration(ByVal CallModule As String) As String
        Dim ThisSubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim FileNameResult As String


        ' With no base name set, a timestamp to the millisecond names the file and no serial scan
        ' is done.
        If ImageSaveFileName = "" Then

            FileNameResult = ProgramTitle & " " & Format(Now, "yyyyMMdd") & " " & DateTime.Now.ToString("HHmmss.fff") & ".png"

        Else

            Dim allFiles As IEnumerable(Of String) = Directory.EnumerateFiles( _
            FormMain.TextBoxPathName.Text, "*.png", SearchOption.TopDirectoryOnly)

            Dim FileNameCopy As String = ""
            Dim FileNameRead As String = "00"
            Dim FileNameMax As String = "00"
            Dim FileNameLimit As String = "99"
            Dim FileNameLimitWarned As Boolean = False

            Dim FileNameGet As String = UCase(Path.Combine(FormMain.TextBoxPathName.Text, ImageSaveFileName))

            For Each fileName As String In allFiles
                FileNameCopy = fileName
                FileNameRead = "00"
                ' Drops the trailing seven characters (" NN.png") and compares, ignoring case,
                ' with the folder from the text box and the base name, joined as EnumerateFiles
                ' joins them.
                If FileNameGet = UCase(Left(FileNameCopy, Len(FileNameCopy) - 7)) Then
                    If Mid(FileNameCopy, Len(FileNameCopy) - 6, 1) = " " Then
                        FileNameRead = Mid(FileNameCopy, Len(FileNameCopy) - 5, 2)
                        Select Case FileNameRead
                            Case "00" To FileNameLimit

                                If FileNameMax <= FileNameRead Then
                                    ' The next serial is one above the highest seen, kept to two
                                    ' digits and to the limit: "07" gives Str(108) = " 108", so
                                    ' "08", and "99" stays "99".
                                    FileNameMax = Right(Str(100 + Math.Min(Val(FileNameRead) + 1, Val(FileNameLimit))), 2)
                                Else

                                End If

                                ' Once the next serial reaches the limit, every capture button and
                                ' the start/stop box are disabled and a warning is shown, once a
                                ' scan, whatever files come after.
                                If FileNameMax = FileNameLimit And FileNameLimitWarned = False Then
                                    FileNameLimitWarned = True
                                    FormMain.ButtonPrimary.Enabled = False
                                    FormMain.Button1st.Enabled = False
                                    FormMain.ButtonSecondary.Enabled = False
                                    FormMain.Button2nd.Enabled = False
                                    FormMain.ButtonActive.Enabled = False
                                    FormMain.ButtonCutting.Enabled = False
                                    FormMain.Button3rd.Enabled = False
                                    FormMain.Button4th.Enabled = False
                                    FormMain.Button5th.Enabled = False
                                    FormMain.Button6th.Enabled = False

                                    FormMain.CheckBoxStartStop.Enabled = False
                                    FormMain.CheckBoxStartStop.Checked = False
                                    FormMain.ButtonClose.Select()

                                    DialogMessage = "保存連番が制限値の " & FileNameLimit & " になりました。 " & vbCrLf & vbCrLf & "    Setting で新たな ファイル名 を設定してください。"
                                    DialogAnswer = MsgBox(DialogMessage, vbExclamation + vbOKOnly, DialogTitle)

                                End If

                            Case Else

                        End Select

                    End If

                End If

            Next

            ' The serial is "00" when no matching numbered file exists.
            FileNameResult = ImageSaveFileName & " " & FileNameMax & ".png"

        End If

        Return FileNameResult

    End Function

End Module
