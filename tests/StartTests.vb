Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests what the program does at start: the main form's title, place and monitor labels, the check
''' that a monitor holds the saved position, and the command-line options. Each test gives its
''' options to its own child through Started. The assembly attribute runs the tests one at a time,
''' since the children share the display and the program's folder.
''' </summary>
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
        ' Both lists are sorted, so the labels may show the first two screens in either order.
        Assert.Equal({"Width  = " & screens(0).Bounds.Width, "Width  = " & screens(1).Bounds.Width}.OrderBy(Function(t) t),
                     {MainForm.LabelWidth1.Text, MainForm.LabelWidth2.Text}.OrderBy(Function(t) t))
        ' The third and fourth buttons are enabled only when there are that many screens.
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
        ' No monitor holds a left of -5000. Answering Yes to the warning puts 300 back in the
        ' settings.
        Assert.Contains("FormMain.Left = -5000", Messages.Single())
        Assert.Equal(300, Settings.FormMain_Left)
    End Sub

    <Fact>
    Public Sub StartOptionsAreTakenAndAnUnknownOneIsReported()
        If Started("/F /h /LogDisplayOut /LogOut /Bogus") Then Exit Sub
        Settings.FormMain_Left = 500
        MainForm.Show()
        ' The saved left of 500 is set aside and the form opens at 300. Two dialogs follow: the
        ' help text, then the unknown option.
        Assert.Equal(300, MainForm.Left)
        Assert.Equal(2, Messages.Count)
        Assert.StartsWith(HelpMessage, Messages(0))
        Assert.Contains("'/Bogus'", Messages(1))
        ' LogDisplayOut writes a text file on the Desktop that names the running exe, here the
        ' test assembly.
        Assert.Contains("Application  VelteRio.Tests.exe", File.ReadAllText(Directory.GetFiles(Desktop, "*_LogDisplayOut *.txt").Single()))
    End Sub

    <Fact>
    Public Sub FpncSkipsThePositionCheck()
        If Started("/FPNC") Then Exit Sub
        Settings.FormMain_Left = -5000
        MainForm.Show()
        Assert.Empty(Messages)
        ' With /FPNC, -5000 stays and no warning appears.
        Assert.Equal(-5000, MainForm.Left)
    End Sub

    <Fact>
    Public Sub SettingOptionSavesTheValueAfterTheConfirmation()
        If Started("/Setting=ImageSaveFileName,Shot") Then Exit Sub
        Answer(DialogResult.Yes)
        MainForm.Show()
        Settings.Reload()
        ' Reload shows the option's value was stored after the Yes, and the name box already uses
        ' it with serial 00.
        Assert.Equal("Shot", Settings.ImageSaveFileName)
        Assert.Equal("Shot 00.png", MainForm.TextBoxFileName.Text)
    End Sub

    <Fact>
    Public Sub SettingOptionWithoutCommaIsLoggedAndEnds()
        If Started("/Setting=NoComma", ends:=True) Then
            ' Runner-side half: the log must name the malformed argument.
            Assert.Contains("NoComma", ErrorLog())
            Exit Sub
        End If
        MainForm.Show()
    End Sub

    <Fact>
    Public Sub SettingOptionWithUnknownNameIsLoggedAndEnds()
        If Started("/Setting=NoSuchSetting,1", ends:=True) Then
            Assert.Contains("NoSuchSetting", ErrorLog())
            Exit Sub
        End If
        ' The confirmation is accepted, so the unknown name is reached and logged.
        Answer(DialogResult.Yes)
        MainForm.Show()
    End Sub

End Class
