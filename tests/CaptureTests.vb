Imports System.IO

''' <summary>
''' Tests each capture mode through the main form's buttons. Every test runs its body in a fresh
''' child process through Started, which returns True in the runner so that the body is skipped
''' there. RedWindow puts a known red square on the screen before the form is shown. SpecifyFolder
''' writes settings the form reads at Show, so it must be called first. Results are read back
''' through Saved, the file named by the form's path and name boxes, and through Messages, the
''' dialog texts the child collected.
''' </summary>
Public Class CaptureTests

    ''' <summary>Shows a red window at 50,50 (100 x 100) on the screen, under the main form's left.</summary>
    Private Shared Sub RedWindow()
        ' A borderless window kept out of the taskbar and placed by Bounds (Manual start position)
        ' gives the screen a known red square from 50,50 to 150,150.
        Dim red As New Form With {.FormBorderStyle = FormBorderStyle.None, .BackColor = Color.Red, .ShowInTaskbar = False,
                                  .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(50, 50, 100, 100)}
        red.Show()
        MainForm.Show()
        ' The half second lets both windows map and paint before any capture reads the screen.
        Wait(500)
    End Sub

    ''' <summary>A folder for Specify mode, chosen in the settings before the start.</summary>
    Private Shared Function SpecifyFolder() As String
        SpecifyFolder = Path.Combine(Home, "Shots")
        Directory.CreateDirectory(SpecifyFolder)
        Settings.ImageSavePathName = SpecifyFolder
        ' With SpecifyPriority the form opens in Specify mode with this folder (the missing-folder
        ' test checks the radio button), so the caller sets these before MainForm.Show.
        Settings.SpecifyPriority = True
    End Function

    <Fact>
    Public Sub PrimarySavesTheScreenOnTheDesktop()
        If Started() Then Exit Sub
        RedWindow()
        MainForm.ButtonPrimary.PerformClick()
        ' With no Specify setting, the save folder is the child's own Desktop, which starts empty
        ' in each child.
        Assert.Equal(Desktop, MainForm.TextBoxPathName.Text)
        Dim image = Saved()
        Assert.Equal(Screen.AllScreens(0).Bounds.Size, image.Size)
        ' Image pixel 100,100 is screen point 100,100 when the first screen starts at 0,0, which
        ' lies inside the red square's 50..150 range on both axes.
        Assert.Equal(Color.Red.ToArgb(), image.GetPixel(100, 100).ToArgb())
        Assert.Equal(image.Size, MainForm.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub NumberedButtonsTakeTheirMonitor()
        If Started() Then Exit Sub
        MainForm.Show()
        MainForm.Button3rd.PerformClick()
        Assert.Equal(Screen.AllScreens(2).Bounds.Size, Saved().Size)
        MainForm.Button2nd.PerformClick()
        Assert.Equal(Screen.AllScreens(1).Bounds.Size, Saved().Size)
    End Sub

    <Fact>
    Public Sub CuttingTakesTheRegionWithWhatLiesOffTheScreenBlack()
        If Started() Then Exit Sub
        RedWindow()
        MainForm.TextBoxCuttingLeft.Text = "-100"
        MainForm.TextBoxCuttingTop.Text = "0"
        MainForm.TextBoxCuttingWidth.Text = "300"
        MainForm.TextBoxCuttingHeight.Text = "200"
        MainForm.ButtonCutting.PerformClick()
        Dim image = Saved()
        Assert.Equal(New Size(300, 200), image.Size)
        ' The region spans screen x from -100 to 200. Image x 50 is screen x -50, off the screen,
        ' so it is black. Image x 200 is screen x 100, inside the red square.
        Assert.Equal(Color.Black.ToArgb(), image.GetPixel(50, 100).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), image.GetPixel(200, 100).ToArgb())
        ' An empty width makes no bitmap: a message, and the last capture stays.
        MainForm.TextBoxCuttingWidth.Text = ""
        MainForm.ButtonCutting.PerformClick()
        ' Single requires exactly one dialog, and its text must ask for a value of 1 or more.
        Assert.Contains("1 以上", Messages.Single())
        Assert.Equal(New Size(300, 200), Saved().Size)
    End Sub

    <Fact>
    Public Sub CuttingBoxIsSavedWhenLeft()
        If Started() Then Exit Sub
        MainForm.Show()
        MainForm.TextBoxCuttingWidth.Select()
        MainForm.TextBoxCuttingWidth.Text = "640"
        ' Moving the focus away is what stores the box. Wait lets the leave events run, and Reload
        ' then reads the stored value rather than the one in memory.
        MainForm.ButtonClose.Select()
        Wait(100)
        MainForm.TextBoxCuttingHeight.Select()
        MainForm.TextBoxCuttingHeight.Text = ""
        MainForm.ButtonClose.Select()
        Wait(100)
        Settings.Reload()
        Assert.Equal(640, Settings.Cutting_Width)
        ' An emptied box is stored as 0.
        Assert.Equal(0, Settings.Cutting_Height)
    End Sub

    <Fact>
    Public Sub ActiveTakesTheFrontWindowAndShadowRemoveTrimsIt()
        If Started() Then Exit Sub
        MainForm.Show()
        ' The pause lets the main form become the front window that Active captures.
        Wait(300)
        MainForm.ButtonActive.PerformClick()
        Dim whole = Saved().Size
        Dim window = Geometry(MainForm.Text)
        ' The size xwininfo reports for the window titled like the main form must equal the
        ' capture. The trailing vbLf keeps 600 from matching 6000.
        Assert.Contains("Width: " & whole.Width & vbLf, window)
        Assert.Contains("Height: " & whole.Height & vbLf, window)
        MainForm.CheckBoxShadowRemove.Checked = True
        MainForm.ButtonActive.PerformClick()
        ' Shadow removal takes ShadowDot off both sides and off the height once. For instance, a
        ' ShadowDot of 7 turns a 600 x 470 window into 586 x 463.
        Assert.Equal(New Size(whole.Width - 2 * Settings.ShadowDot, whole.Height - Settings.ShadowDot), Saved().Size)
    End Sub

    <Fact>
    Public Sub BufferPutsTheImageOnTheClipboard()
        If Started() Then Exit Sub
        MainForm.Show()
        MainForm.RadioButtonBuffer.Checked = True
        MainForm.ButtonPrimary.PerformClick()
        Wait(500)
        ' Run keeps this process's events pumping while xclip asks the clipboard owner for its
        ' targets. PIXMAP among them means an image was put there, and the empty Desktop shows
        ' that no file was written.
        Assert.Contains("PIXMAP", Run("xclip", "-o -selection clipboard -t TARGETS"))
        Assert.Empty(Directory.GetFiles(Desktop))
    End Sub

    <Fact>
    Public Sub SpecifyCapturesTakeTheNextSerial()
        If Started() Then Exit Sub
        Dim folder = SpecifyFolder()
        Settings.ImageSaveFileName = "Shot"
        MainForm.Show()
        Assert.Equal(folder, MainForm.TextBoxPathName.Text)
        ' The first free serial, 00, is shown before any capture.
        Assert.Equal("Shot 00.png", MainForm.TextBoxFileName.Text)
        MainForm.ButtonPrimary.PerformClick()
        MainForm.ButtonPrimary.PerformClick()
        ' The names are sorted so that the check does not depend on the order the folder lists
        ' them in.
        Assert.Equal({"Shot 00.png", "Shot 01.png"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub PathNameClickShowsTheSpecifyFolderInExplorer()
        If Started() Then
            ' Runner-side half: the output of the child and of what it started must list the
            ' Specify folder followed by its one file.
            Assert.Contains(Path.Combine(Home, "Shots") & vbLf & "Old.png" & vbLf, ChildOutput)
            Exit Sub
        End If
        File.WriteAllText(Path.Combine(SpecifyFolder(), "Old.png"), "")
        MainForm.Show()
        ' Label has no PerformClick, so the protected OnClick is invoked through reflection to
        ' raise Click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MainForm.LabelPathName, {EventArgs.Empty})
        Wait(500)
        Assert.True(MainForm.Visible)
    End Sub

    <Fact>
    Public Sub SerialLimitDisablesEveryCaptureButton()
        If Started() Then Exit Sub
        Settings.ImageSaveFileName = "Shot"
        File.WriteAllText(Path.Combine(Desktop, "Shot 98.png"), "")
        MainForm.Show()
        Assert.Contains("制限値の 99", Messages.Single())
        ' Or joins the four flags, so the assert fails if any one of these buttons is enabled.
        Assert.False(MainForm.ButtonPrimary.Enabled Or MainForm.ButtonActive.Enabled Or MainForm.ButtonCutting.Enabled Or MainForm.Button1st.Enabled)
        ' A serial 99 already there stays the limit: it does not wrap to 00.
        Messages.Clear()
        File.WriteAllText(Path.Combine(Desktop, "Shot 00.png"), "")
        File.Move(Path.Combine(Desktop, "Shot 98.png"), Path.Combine(Desktop, "Shot 99.png"))
        ' FuncFileNameGeneration is called directly, without a capture.
        Assert.Equal("Shot 99.png", FuncFileNameGeneration(""))
        Assert.Contains("制限値の 99", Messages.Single())
    End Sub

    <Fact>
    Public Sub MissingFolderFailsTheSaveAndLogsIt()
        If Started() Then Exit Sub
        Dim folder = SpecifyFolder()
        MainForm.Show()
        Assert.True(MainForm.RadioButtonSpecify.Checked)
        ' The folder exists at Show and is removed only before the click, so it is the capture
        ' that finds it missing.
        Directory.Delete(folder)
        MainForm.ButtonPrimary.PerformClick()
        ' The folder check's message, then the failure: no other dialog.
        Assert.Equal(2, Messages.Count)
        Assert.Equal("保存に失敗しました。", Messages.Last())
        ' The same text must also reach the Shift_JIS error log on the Desktop.
        Assert.Contains("保存に失敗しました。", ErrorLog())
    End Sub

End Class
