''' <summary>
''' Handles one /Setting= argument: splits it into a setting name and value, asks for confirmation,
''' then stores the value in My.Settings and saves it. Input without a comma and any failure while
''' storing are logged and reported, and they end the program, as Cancel does.
''' </summary>
Module ModuleSettingStartUpSave
    Public Sub SettingStartUpSave(CallModule As String, SettingCommand As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim CommandName As String = ""
        Dim CommandData As String = ""
        If InStr(SettingCommand, ",") = 0 Then
            DialogMessage = "起動パラメータ " & SettingCommand & "が不正です。" & vbCrLf & "設定名と設定値を , (カンマ) で区切ってください。"
            LogErrorOut(ModuleName, vbCrLf & vbCrLf & DialogMessage)
            MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
            End
        End If
        ' Splits at the first comma: "Width,500" gives name "Width" and value "500"; any later
        ' commas stay in the value.
        CommandName = Left(SettingCommand, InStr(SettingCommand, ",") - 1)
        CommandData = Right(SettingCommand, Len(SettingCommand) - InStr(SettingCommand, ","))
        Try
            DialogMessage = "次の 設定名・設定値 を保存します。" & vbCrLf & vbCrLf & "    設定名  " & CommandName & vbCrLf & "    設定値  " & CommandData & vbCrLf
            ' OkCancel (1) plus AbortRetryIgnore (2) sums to YesNoCancel (3), with the third
            ' button, Cancel, as the default.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.DefaultButton3 + MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore, DialogTitle)
            Select Case DialogAnswer
                Case MsgBoxResult.Yes
                    ' A numeric value is stored as Integer; a decimal such as "1.5" passes
                    ' IsNumeric but makes Integer.Parse throw, which lands in the Catch.
                    If IsNumeric(CommandData) Then
                        My.Settings.Item(CommandName) = Integer.Parse(CommandData)
                    Else
                        My.Settings.Item(CommandName) = CommandData
                    End If
                    My.Settings.Save()
                Case MsgBoxResult.No
                Case Else
                    End
            End Select
        Catch ex As Exception
            DialogMessage = ex.Message & vbCrLf & vbCrLf &
                            "起動パラメータ  /Setting=" & SettingCommand & vbCrLf & vbCrLf &
                            "       設定名  " & CommandName & vbCrLf &
                            "       設定値  " & CommandData
            LogErrorOut(ModuleName, vbCrLf & vbCrLf & DialogMessage)
            MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
            End
        End Try
    End Sub

End Module
