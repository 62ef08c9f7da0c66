Imports System.IO
Imports System.Reflection

''' <summary>
''' Tests the setting screen and whether the main form's options persist. Values are changed through
''' the controls or the property grid, saved, and re-read with Settings.Reload, so each check sees
''' the stored value rather than the one in memory. SettingScreen opens the screen from the main
''' form and expects exactly one FormSetting. The export test points the screen at a temporary
''' config copy and removes the CSV files it made.
''' </summary>
Public Class SettingTests

    ''' <summary>
    ''' The exported and imported CSV files are read and written in Shift_JIS.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    Private Shared Function SettingScreen() As FormSetting
        MainForm.Show()
        MainForm.ButtonSetting.PerformClick()
        Return Application.OpenForms.OfType(Of FormSetting)().Single()
    End Function

    <Fact>
    Public Sub OptionsAndBoundsComeBackOnTheNextStart()
        If Started() Then Exit Sub
        MainForm.Show()
        MainForm.CheckBoxHidden.Checked = True
        MainForm.CheckBoxTopMost.Checked = True
        MainForm.CheckBoxShadowRemove.Checked = True
        MainForm.TextBoxWaitingTime.Select()
        MainForm.TextBoxWaitingTime.Text = "250"
        MainForm.ButtonClose.Select()
        MainForm.Bounds = New Rectangle(320, 310, 600, 470)
        ' Setting Bounds in code raises no ResizeEnd, so the protected handler is invoked
        ' directly, as a user's drag would raise it.
        GetType(Form).GetMethod("OnResizeEnd", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainForm, {EventArgs.Empty})
        MainForm.ButtonClose.PerformClick()
        Settings.Reload()
        ' Close disposed the default instance, so MainForm here is a new form built from the
        ' reloaded settings, as at a second start.
        MainForm.Show()
        Assert.True(MainForm.CheckBoxHidden.Checked And MainForm.CheckBoxTopMost.Checked And MainForm.CheckBoxShadowRemove.Checked)
        Assert.Equal("250", MainForm.TextBoxWaitingTime.Text)
        Assert.Equal(New Rectangle(320, 310, 600, 470), MainForm.Bounds)
        ' No Ctrl-click happened, so the interval target is still "1".
        Assert.Equal("1", Settings.CaptureButton)
    End Sub

    <Fact>
    Public Sub SettingScreenEditsSavesAndReturns()
        If Started() Then Exit Sub
        Dim setting = SettingScreen()
        Assert.False(MainForm.Visible)
        ' The grid edits the settings object itself, and Save stays disabled until something
        ' changes.
        Assert.Same(Settings, setting.PropertyGrid.SelectedObject)
        Assert.False(setting.ButtonSave.Enabled)
        ' An edit in the grid, as the grid makes it: the value, then the event.
        ComponentModel.TypeDescriptor.GetProperties(Settings)("ImageSaveFileName").SetValue(Settings, "Edited")
        ' TypeDescriptor's SetValue raises no grid event, so OnPropertyValueChanged is invoked to
        ' let the screen see the change and enable Save.
        GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            setting.PropertyGrid, {New PropertyValueChangedEventArgs(setting.PropertyGrid.SelectedGridItem, "")})
        setting.ButtonSave.PerformClick()
        ' After a save, the button reads ReStart.
        Assert.Equal("ReStart", setting.ButtonReStart.Text)
        Settings.Reload()
        Assert.Equal("Edited", Settings.ImageSaveFileName)
        setting.ButtonReturn.PerformClick()
        Assert.True(MainForm.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of FormSetting)())
    End Sub

    <Fact>
    Public Sub SettingScreenOpensFirstWithReturnDisabled()
        If Started("/FormSetting=Show") Then Exit Sub
        MainForm.Show()
        Dim setting = Application.OpenForms.OfType(Of FormSetting)().Single()
        Assert.True(setting.Visible)
        ' With the screen opened by the start option, Return starts disabled.
        Assert.False(setting.ButtonReturn.Enabled)
    End Sub

    <Fact>
    Public Sub SettingEndEndsTheProgram()
        If Started(ends:=True) Then Exit Sub
        ' ReStart ends the program, which ends:=True expects; PASSED must never be printed.
        SettingScreen().ButtonReStart.PerformClick()
    End Sub

    <Fact>
    Public Sub ExportWritesBothFilesAndImportReadsThemBack()
        If Started() Then Exit Sub
        Settings.ImageSaveFileName = "Exported"
        Dim setting = SettingScreen()
        Dim exported = Path.Combine(ExecutePathName, ExecuteBaseName & ".Setting.Export.csv")
        Dim import = Path.Combine(ExecutePathName, ExecuteBaseName & ".Setting.Inport.csv")
        ' The config read, with a value that spans two lines.
        Dim config = Path.Combine(Home, "Spans.config")
        File.WriteAllText(config, File.ReadAllText(Path.Combine(ExecutePathName, ExecuteBaseName & ".exe.config")).Replace("<value>100</value>", "<value>100" & vbLf & "</value>"))
        ' SettingPathFileName is private, so reflection points the screen at the copied config.
        GetType(FormSetting).GetField("SettingPathFileName", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(setting, config)
        Answer(DialogResult.No)
        setting.ButtonExport.Visible = True
        setting.ButtonExport.PerformClick()
        Dim lines = File.ReadAllLines(exported, ShiftJis)
        ' There are 30 lines, one for each setting, the same count as MySettingCount.
        Assert.Equal(30, lines.Length)
        Assert.Contains("ImageSaveFileName,Exported", lines)
        Assert.Contains("Cutting_Left,-1920", lines)
        Assert.Equal(lines, File.ReadAllLines(import, ShiftJis))
        Assert.Equal(30, Settings.MySettingCount)

        File.WriteAllLines(import, {"ImageSaveFileName,Imported", "Cutting_Width,777", "Hidden,TRUE", "WaitingTime,1.5", "IntervalSec,5"}, ShiftJis)
        ' The first value's prompt is answered No: no more prompts.
        Answer(DialogResult.No)
        setting.ButtonInport.Visible = True
        setting.ButtonInport.PerformClick()
        File.Delete(exported)
        ' The CSV files sit in the program's folder, which every child shares, so they are deleted
        ' before the next test runs.
        File.Delete(import)
        Settings.Reload()
        ' Hidden,TRUE reads back as True, so the text is parsed as a Boolean. The other values
        ' come back as written.
        Assert.Equal({"Imported", "777", "True", "1.5", "5"},
                     {Settings.ImageSaveFileName, Settings.Cutting_Width.ToString(), Settings.Hidden.ToString(), Settings.WaitingTime, Settings.IntervalSec})
        ' Count - 1 = 2 means three dialogs in all across the export and the import.
        Assert.Equal(2, Messages.Count - 1)
    End Sub

End Class
