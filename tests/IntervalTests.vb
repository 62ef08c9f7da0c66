Imports System.IO

''' <summary>
''' Tests interval capture: a Ctrl-click picks which capture button the timer repeats, a label
''' counts down the wait, and a bad stored button name is logged before the program ends. CtrlClick
''' sets the real keyboard state through xdotool, since PerformClick alone carries no modifier keys.
''' </summary>
Public Class IntervalTests

    ''' <summary>Clicks the button with Ctrl held down on the keyboard, as a user makes it the interval's target.</summary>
    Private Shared Sub CtrlClick(button As Button)
        ' Ctrl is held on the window titled exactly Close, and the waits let the key events reach
        ' the program before and after the click.
        Run("xdotool", "search --onlyvisible --name ""^Close$"" keydown --window %1 ctrl")
        Wait(200)
        button.PerformClick()
        Run("xdotool", "search --onlyvisible --name ""^Close$"" keyup --window %1 ctrl")
        Wait(200)
    End Sub

    <Fact>
    Public Sub IntervalCapturesTheCtrlClickedButtonEachRound()
        If Started() Then Exit Sub
        Settings.IntervalSec = "2"
        MainForm.Show()
        MainForm.TextBoxCuttingLeft.Text = "0"
        MainForm.TextBoxCuttingWidth.Text = "100"
        MainForm.TextBoxCuttingHeight.Text = "50"
        CtrlClick(MainForm.ButtonCutting)
        Assert.Equal("Cutting", Settings.CaptureButton)
        ' The Ctrl-click only chooses the button; nothing is captured yet.
        Assert.Empty(Directory.GetFiles(Desktop))
        MainForm.ComboBoxInterval.SelectedItem = "2"
        MainForm.CheckBoxStartStop.Checked = True
        ' With a 2-second interval, the countdown shows 1 at 1.3 s. By 4.3 s, captures at 2 s and
        ' 4 s have made two files.
        Wait(1300)
        Assert.Equal(" 1 ", MainForm.LabelSec.Text)
        Wait(3000)
        MainForm.CheckBoxStartStop.Checked = False
        Assert.Equal(2, Directory.GetFiles(Desktop).Length)
        Assert.Equal(New Size(100, 50), MainForm.PictureBox1.Image.Size)
        Assert.Equal("Sec", MainForm.LabelSec.Text)
    End Sub

    <Fact>
    Public Sub LeavingTheIntervalBoxShowsTheWaitForTwoSeconds()
        If Started() Then Exit Sub
        MainForm.Show()
        MainForm.ComboBoxInterval.Select()
        MainForm.ButtonClose.Select()
        Wait(300)
        Assert.True(Application.OpenForms.OfType(Of FormWait4)().Single().Visible)
        Wait(2200)
        Assert.Empty(Application.OpenForms.OfType(Of FormWait4)())
    End Sub

    <Fact>
    Public Sub BadCaptureButtonIsLoggedAndEndsTheProgram()
        ' ends:=True makes the runner require that PASSED never printed, so the program's End must
        ' stop the child inside the Wait. The runner then reads the log the child left.
        If Started(ends:=True) Then
            Assert.Contains("CaptureButton = 'Bad'", ErrorLog())
            Exit Sub
        End If
        Settings.CaptureButton = "Bad"
        Settings.IntervalSec = "1"
        MainForm.Show()
        MainForm.ComboBoxInterval.SelectedItem = "1"
        Assert.Contains("ButtonName = Bad", Messages.Single())
        ' The restart offer is declined, or the test would start again.
        Answer(DialogResult.Cancel)
        MainForm.CheckBoxStartStop.Checked = True
        Wait(3000)
    End Sub

End Class
