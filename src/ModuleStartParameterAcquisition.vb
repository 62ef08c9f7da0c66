''' <summary>
''' Walks the command-line arguments in order. The first element, the executable path, fills the
''' path fields and builds the help text. Each later one sets a flag, resets form positions, shows
''' help, or is passed to SettingStartUpSave. Because arguments act as they are met, /LogOut or
''' /LogDisplayOut only affects logging after it, and /H always finds the help text ready, since the
''' first element is handled first.
''' </summary>
Module ModuleStartParameterAcquisition
    Public Sub StartParameterAcquisition(CallModule As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim ArgumentCount As Integer = 0
        Dim StartParameterData As String
        For Each StartParameterData In System.Environment.GetCommandLineArgs()
            If ArgumentCount = 0 Then
                ExecutePathFileName = StartParameterData
                ' The split is at the last directory separator ("\" on Windows, "/" under Mono):
                ' "C:\Tools\App.exe" gives path "C:\Tools", file "App.exe" and base "App". A file
                ' name with no "." makes Left get -1 and throw.
                ExecutePathName = Left(ExecutePathFileName, InStrRev(ExecutePathFileName, IO.Path.DirectorySeparatorChar) - 1)
                ExecuteFileName = Right(ExecutePathFileName, Len(ExecutePathFileName) - InStrRev(ExecutePathFileName, IO.Path.DirectorySeparatorChar))
                ExecuteBaseName = Left(ExecuteFileName, InStrRev(ExecuteFileName, ".") - 1)
                HelpMessage = "画面をキャプチャーします。" & vbCrLf & vbCrLf &
                          "    通常はデスクトップに保存します。" & vbCrLf & vbCrLf &
                          ExecuteFileName & "  [ /F ] [ /FPNC ] [ /H ]" & vbCrLf & vbCrLf &
                          "/F          フォームを原点から 右 300、下 300 ドットの位置に表示します。" & vbCrLf & vbCrLf &
                          "/FPNC   フォームの表示位置チェックをしません。" & vbCrLf & vbCrLf & vbCrLf &
                          "/H         簡易説明を表示します。（この画面）" & vbCrLf &
                          "             詳細はマニュアルを見てください。"
            Else
                Select Case UCase(StartParameterData)
                    ' Only the in-memory settings change here; this method never calls Save.
                    Case "/F", UCase("/FormPositionReset")
                        My.Settings.Item("FormMain_Left") = 300
                        My.Settings.Item("FormMain_Top") = 300
                        My.Settings.Item("FormSetting_Left") = 300
                        My.Settings.Item("FormSetting_Top") = 300
                    Case "/?", "/H", "-H", UCase("/Help")
                        MsgBox(HelpMessage, MsgBoxStyle.Information, DialogTitle)
                    ' Matched case-insensitively, so the whole argument, value included, must read
                    ' /FormSetting=Show in some letter case.
                    Case UCase("/FormSetting=Show")
                        FormSettingShowFlag = True
                    Case "/FPNC"
                        DisplaySizeNoCheckFlag = True
                    Case Else
                        ' Unlike the cases above, these two comparisons are case-sensitive, so
                        ' /logout falls through to the unrecognised branch.
                        If "/LogOut" = StartParameterData Then
                            LogOutFlag = True
                        ElseIf "/LogDisplayOut" = StartParameterData Then
                            LogDisplayOutFlag = True
                        ElseIf Left(UCase(StartParameterData), 9) = UCase("/Setting=") Then
                            ' Strips the nine-character prefix but keeps the original case of the
                            ' rest: "/setting=Width,500" passes "Width,500".
                            SettingStartUpSave(ModuleName, Right(StartParameterData, Len(StartParameterData) - 9))
                        Else
                            MsgBox("起動パラメータ " & vbCrLf & vbCrLf & "    '" & StartParameterData & "'" & vbCrLf & vbCrLf & "        が判別できません。" & vbCrLf & vbCrLf & HelpMessage, MsgBoxStyle.Information, DialogTitle)
                        End If
                End Select
                ' Every argument after the first is collected, recognised or not, each followed by
                ' a space.
                CommandLineArgumentAll &= StartParameterData & " "
            End If
            ArgumentCount += 1
        Next
    End Sub

End Module
