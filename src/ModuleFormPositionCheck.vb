''' <summary>
''' Warns when a form's saved position would leave it off every display, and lets the user reset it.
''' The form's bounds are shrunk by 200 pixels at each side and 50 at top and bottom. Each screen in
''' ScreenData is then tested for holding a corner of that shrunk rectangle. If none does, a
''' Yes/No/Cancel box offers to move the saved position to 300,300, keep it, or end the program.
''' Every comparison is logged through LogDisplayOut.
''' </summary>
Module ModuleFormPositionCheck
    Public Sub FormPositionCheck(ByVal CallModule As String _
                                 , ByVal TargetFormName As String _
                                 , ByVal FormLeft As Integer _
                                 , ByVal FormTop As Integer _
                                 , ByVal FormWidth As Integer _
                                 , ByVal FormHeight As Integer)

        Dim ThisSubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name


        Dim ScreenX1 As Integer = -1
        Dim ScreenY1 As Integer = -1
        Dim ScreenX2 As Integer = -1
        Dim ScreenY2 As Integer = -1

        ' For example, Left 100, Width 800, Top 50 and Height 600 give X from 300 to 700 and Y
        ' from 100 to 600. A form narrower than 400 gets X1 above X2, and both are still tested.
        Dim CheckX1 As Integer = FormLeft + 200
        Dim CheckX2 As Integer = FormLeft + FormWidth - 200

        Dim CheckY1 As Integer = FormTop + 50
        Dim CheckY2 As Integer = FormTop + FormHeight - 50

        LogDisplayOut(ThisSubName, "    FormName  " & TargetFormName & "  Left = " & FormLeft.ToString & "  Width = " & FormWidth.ToString & "  Top = " & FormTop.ToString & "  Height = " & FormHeight.ToString)
        LogDisplayOut(ThisSubName, "     Minimum  Width = " & 200 & "  Heigh = " & 50)
        LogDisplayOut(ThisSubName, "    Judgment  X1 = " & CheckX1.ToString & "  X2 = " & CheckX2.ToString & "  Y1 = " & CheckY1.ToString & "  Y2 = " & CheckY2.ToString)

        Dim FormPositionOK As Boolean = True

        ' Setting DisplaySizeNoCheckFlag to True skips the whole check, with no dialog.
        If DisplaySizeNoCheckFlag = False Then

            ' ScreenCount is shared, not local, and is reset here. Screens run from 1 to
            ' ScreenMax, and ScreenData columns 1 to 4 hold left, top, width and height.
            ScreenCount = 1

            Do Until ScreenCount > ScreenMax

                ScreenX1 = ScreenData(ScreenCount, 1)
                ScreenY1 = ScreenData(ScreenCount, 2)
                ScreenX2 = ScreenData(ScreenCount, 1) + ScreenData(ScreenCount, 3)
                ScreenY2 = ScreenData(ScreenCount, 2) + ScreenData(ScreenCount, 4)

                LogDisplayOut(ThisSubName, FuncCharacterRepeat(ThisSubName, "-", 158))
                LogDisplayOut(ThisSubName, "     Compare  ( ( " & ScreenX1.ToString & " <= " & CheckX1.ToString & " And " & CheckX1.ToString & " <= " & ScreenX2.ToString & " ) Or ( " & ScreenX1.ToString & " <= " & CheckX2.ToString & " And " & CheckX2.ToString & " <= " & ScreenX2.ToString & " ) ) And ( ( " & ScreenY1.ToString & " <= " & CheckY1.ToString & " And " & CheckY1.ToString & " <= " & ScreenY2.ToString & " ) Or ( " & ScreenY1.ToString & " <= " & CheckY2.ToString & " And " & CheckY2.ToString & " <= " & ScreenY2.ToString & " ) )")
                LogDisplayOut(ThisSubName, "    Display" & ScreenCount.ToString & "  Left = " & ScreenX1.ToString & "  Right = " & ScreenX2.ToString & "  Top = " & ScreenY1.ToString & "  Bottom = " & ScreenY2.ToString)

                ' And binds tighter than Or, so this asks whether X1 or X2 lies in the screen's
                ' horizontal span and Y1 or Y2 in its vertical span. For the example above and a
                ' screen at 0,0 sized 1920 by 1080, 300 and 100 both fall inside.
                If (ScreenX1 <= CheckX1 And CheckX1 <= ScreenX2 Or ScreenX1 <= CheckX2 And CheckX2 <= ScreenX2) _
                And (ScreenY1 <= CheckY1 And CheckY1 <= ScreenY2 Or ScreenY1 <= CheckY2 And CheckY2 <= ScreenY2) Then
                    LogDisplayOut(ThisSubName, "      Result  Available for use")
                    ' One matching screen is enough. Despite its name, FormPositionOK stays True
                    ' only when no screen matched, and only that case raises the dialog.
                    FormPositionOK = False
                Else
                    LogDisplayOut(ThisSubName, "      Result  Out of range")
                End If

                ScreenCount = ScreenCount + 1

            Loop

            LogDisplayOut(ThisSubName, FuncCharacterRepeat(ThisSubName, "=", 158))

            If FormPositionOK Then

                DialogMessage = "制限値は次のとおりです。" & vbCrLf & vbCrLf & "      LimitX = " & WindowLimitXMin.ToString _
                                                                          & vbCrLf & "      LimitY = " & WindowLimitYMin.ToString _
                                                                          & vbCrLf & vbCrLf & "フォームの表示位置は次のとおりです。" _
                                                                          & vbCrLf & vbCrLf & "      " & TargetFormName & ".Left = " & FormLeft _
                                                                          & vbCrLf & "      " & TargetFormName & ".Top  = " & FormTop _
                                                                          & vbCrLf & vbCrLf & "    はい(Y)" & vbTab & " 300,300 にして続行。" _
                                                                          & vbCrLf & " いいえ(N)" & vbTab & " このまま続行。" _
                                                                          & vbCrLf & " キャンセル  終了。"

                ' vbDefaultButton2 makes No, which keeps the position, the default answer.
                DialogAnswer = MsgBox(DialogMessage, vbInformation + vbYesNoCancel + vbDefaultButton2, DialogTitle)

                Select Case DialogAnswer

                    Case vbNo
                        Exit Sub

                    Case vbYes

                        ' Yes rewrites only the saved Left and Top under the form's name and saves
                        ' them. The form's current position is not changed here.
                        My.Settings(TargetFormName & "_Left") = 300
                        My.Settings(TargetFormName & "_Top") = 300
                        My.Settings.Save()

                        Exit Sub

                    ' Cancel reaches End, which stops the whole application at once.
                    Case Else
                        End

                End Select

            End If

        End If

        Exit Sub

    End Sub

End Module
