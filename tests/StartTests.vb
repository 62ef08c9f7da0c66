<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainFormOpensWithTitlePositionAndMonitors()
        If Started() Then Exit Sub
        MainForm.Show()
        Wait(200)
        Assert.Equal(ModuleInitialize.DialogTitle, MainForm.Text)
        Assert.EndsWith(".exe  Ver 0.33 ", MainForm.Text)
        Assert.Equal(New Point(300, 300), MainForm.Location)
        Dim screens = Screen.AllScreens
        Assert.Equal({"Width  = " & screens(0).Bounds.Width, "Width  = " & screens(1).Bounds.Width}.OrderBy(Function(t) t),
                     {MainForm.LabelWidth1.Text, MainForm.LabelWidth2.Text}.OrderBy(Function(t) t))
        Assert.Equal(screens.Length >= 3, MainForm.Button3rd.Enabled)
        Assert.Equal(screens.Length >= 4, MainForm.Button4th.Enabled)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PositionCheckWarnsWhenNoMonitorHoldsTheForm()
        If Started() Then Exit Sub
        Settings.FormMain_Left = -5000
        Answer(DialogResult.Yes)
        MainForm.Show()
        Assert.Contains("FormMain.Left = -5000", Messages.Single())
        Assert.Equal(300, Settings.FormMain_Left)
    End Sub

End Class
