''' <summary>
''' Checks that Active, with a process chosen in the target box, brings that process's window to the
''' front and captures exactly the size xwininfo reports for it.
''' </summary>
Public Class ProcessTests

    <Fact>
    Public Sub ChosenProcessIsBroughtToTheFrontAndCaptured()
        If Started() Then Exit Sub
        Using target = Process.Start("xterm", "-T VelteRioTarget -geometry 60x10+600+50")
            ' Waits until the xterm window exists before the form lists processes.
            Geometry("VelteRioTarget")
            Settings.TargetProcessVisible = True
            Settings.TargetProcess1 = "xterm"
            MainForm.Show()
            Wait(300)
            Assert.True(MainForm.ComboBoxTargetProcess.Visible)
            MainForm.ComboBoxTargetProcess.SelectedItem = "xterm"
            MainForm.ButtonActive.PerformClick()
            Dim window = Geometry("VelteRioTarget")
            target.Kill()
            Dim image = Saved().Size
            Assert.Contains("Width: " & image.Width & vbLf, window)
            Assert.Contains("Height: " & image.Height & vbLf, window)
        End Using
    End Sub

End Class
