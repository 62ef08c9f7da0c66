Imports System.IO

Public Class ProcessTests

    Private Shared Function Geometry(title As String) As String
        Dim watch = Stopwatch.StartNew()
        Do
            Geometry = Run("xwininfo", "-name " & title)
        Loop Until Geometry.Contains("Width") Or watch.ElapsedMilliseconds > 10000
    End Function

    <Fact>
    Public Sub ChosenProcessIsBroughtToTheFrontAndCaptured()
        If Started() Then Exit Sub
        Using target = Process.Start("xterm", "-T VelteRioTarget -geometry 60x10+600+50")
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
            Dim image = New Bitmap(Path.Combine(Desktop, MainForm.TextBoxFileName.Text)).Size
            Assert.Contains("Width: " & image.Width & vbLf, window)
            Assert.Contains("Height: " & image.Height & vbLf, window)
        End Using
    End Sub

End Class
