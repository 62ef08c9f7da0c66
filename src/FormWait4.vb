''' <summary>
''' Shows a topmost wait dialog, centred over the main form's saved bounds, that closes after
''' WaitTime milliseconds or when ButtonEnd is pressed. Each Timer1Sec tick adds the timer interval
''' to WaitCount and refreshes the countdown and the button colour. When WaitCount reaches WaitTime,
''' the tick clicks ButtonEnd in code, so both ways out stop the timer and close through one
''' handler.
''' </summary>
Public Class FormWait4

    Private ThisFormName As String = ""
    Private RemainingTime As String

    Private WaitTime As Integer = 2000
    Private WaitCount As Integer = 0

    Public Sub FormWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisFormName = Me.Name
        Dim ThisSubName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        Me.Text = DialogTitle

        ' Centres on the saved FormMain bounds, not on the live form. For example, Left 100, Width
        ' 800 and this form's width 300 give 100 + 400 - 150 = 350.
        Me.Left = My.Settings("FormMain_Left") + My.Settings("FormMain_Width") / 2 - Me.Width / 2
        Me.Top = My.Settings("FormMain_Top") + My.Settings("FormMain_Height") / 2 - Me.Height / 2

        Me.Show()
        Me.Activate()
        Me.TopMost = True

        Timer1Sec.Enabled = True

        ButtonEnd.Select()
    End Sub

    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        Dim ThisSubName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        Timer1Sec.Enabled = False

        Me.Close()
    End Sub

    Private Sub Timer1Sec_Tick(sender As Object, e As EventArgs) Handles Timer1Sec.Tick
        Dim ThisSubName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        WaitCount = WaitCount + Timer1Sec.Interval

        If WaitCount Mod 400 = 0 Then
            ButtonEnd.BackColor = Color.LightCyan
        Else
            ButtonEnd.BackColor = Color.SkyBlue
        End If

        ' Whole seconds get ".0" added, so 1000 ms left shows "1.0 Sec" and 1500 shows "1.5 Sec".
        If (WaitTime - WaitCount) Mod 1000 = 0 Then
            LabelRemainingTime.Text = ((WaitTime - WaitCount) / 1000).ToString + ".0 Sec"
        Else
            LabelRemainingTime.Text = ((WaitTime - WaitCount) / 1000).ToString + " Sec"
        End If

        ' Uses >= so the form still closes when the interval does not divide WaitTime exactly.
        If WaitCount >= WaitTime Then
            Timer1Sec.Enabled = False
            ButtonEnd.PerformClick()
        End If

        ' Lets the new label text and button colour repaint before the next tick.
        Application.DoEvents()
    End Sub

End Class
