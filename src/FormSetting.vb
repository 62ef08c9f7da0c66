' Edits the application's My.Settings through a property grid and moves them in and out of CSV
' files that sit beside the executable. Export scans the exe.config for setting-name lines and
' writes each name with its current My.Settings value to an export CSV and an import CSV. Import
' reads the import CSV back, infers each value's type from its text, assigns it and saves. Saving
' or importing turns the ReStart button into an application restart. Export and Import failures go
' to SettingErrorLog, which appends to one desktop text file per form instance.
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.CSharp
Imports Microsoft.VisualBasic
Imports Microsoft.Win32

Public Class FormSetting

    ''' <summary>
    ''' Captured once when the form instance is constructed and used as the prefix of every
    ''' ThisModuleName and CallModuleName string built in the handlers below.
    ''' </summary>
    Private ThisFormName As String = Me.Name
    ''' <summary>
    ''' SettingErrorLog sets this to True on every call, and nothing in this form resets it.
    ''' </summary>
    Private SettingErrorFlag As Boolean = False
    ''' <summary>
    ''' Counts the entries SettingErrorLog has appended during this form instance. A count of 1
    ''' makes it write the form caption as a header, and each entry records the running count.
    ''' </summary>
    Private ErrorLogCount As Integer = 0
    ''' <summary>
    ''' Once the user has accepted the offer to log to the desktop and continue, Import skips that
    ''' OK/Cancel prompt for later errors. Some branches still show their own error box before this
    ''' check.
    ''' </summary>
    Private ErrorLogOutFlag As Boolean = False

    ''' <summary>
    ''' The executable's own .exe.config, which Export reads line by line to find setting names.
    ''' </summary>
    Dim SettingPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".exe.config"
    ''' <summary>
    ''' Export writes this file, and the Edit button opens it with whatever program is associated
    ''' with .csv.
    ''' </summary>
    Dim ExportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Export.csv"
    ''' <summary>
    ''' The Edit button opens this workbook instead of the import CSV when Excel is installed and
    ''' this file exists.
    ''' </summary>
    Dim ExcelPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Excel.xls"
    ''' <summary>
    ''' Export writes this file with the same lines as the export CSV, and it is the only file
    ''' Import reads back.
    ''' </summary>
    Dim InportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Inport.csv"
    ''' <summary>
    ''' Checked only once, when the form instance is built, so a workbook created afterwards goes
    ''' unnoticed until the form is created again.
    ''' </summary>
    Dim ExcelFileExistFlag As Boolean = System.IO.File.Exists(ExcelPathFileName)

    ' ErrorLogFile
    Dim ErrorLogPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' Stays empty until SettingErrorLog first runs and names the file, so every later entry from
    ''' this form instance appends to that same file.
    ''' </summary>
    Dim ErrorLogFileName As String = ""

    ''' <summary>
    ''' Binds the property grid to the live My.Settings object, so a grid edit changes the setting
    ''' in memory at once; edits reach disk only through a Save. FormSetting_Load calls this at its
    ''' end, and ComboBoxFormName_SelectedIndexChanged calls it again.
    ''' </summary>
    Public Sub FormSettingLoad(ByVal CallModule As String)

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        PropertyGrid.SelectedObject = My.Settings

        ' Setting TopMost and then clearing it brings the form to the front without leaving it
        ' above other windows.
        Me.TopMost = True
        Me.TopMost = False

        ' With Return focused, pressing Enter straight away leaves the form. The first property
        ' change later moves the focus and the accept button to Save.
        Me.ButtonReturn.Select()

    End Sub

    ''' <summary>
    ''' Lays out the form from flags and stored settings before the grid is bound. FormPositionCheck
    ''' receives the bounds just restored from settings, and FormSettingLoad runs last.
    ''' </summary>
    Private Sub FormSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' Set Control Position
        If (ButtonAdminFlag = True) Or (ButtonGuideFlag = True) Then
            ' In admin or guide mode the form gets a 580 by 400 minimum size and shows the
            ' user.config path, folder and viewer buttons. Admin and Guide are each enabled only
            ' by their own flag, so one of them can be visible but disabled.
            Me.MinimumSize = New System.Drawing.Size(580, 400)
            ButtonUserConfigFolder.Visible = True
            ButtonFolder.Visible = True
            ButtonViewer.Visible = True

            ButtonAdmin.Enabled = ButtonAdminFlag
            ButtonGuide.Enabled = ButtonGuideFlag
        Else
            ' With neither flag set, both mode buttons are hidden and the three user.config
            ' buttons keep their initial visibility.
            ButtonAdmin.Visible = False
            ButtonGuide.Visible = False
        End If

        ' Set Form Text
        Me.Text = DialogTitle & "  " & Me.Text

        ' Initialize Form control position & size
        Me.Left = My.Settings.Item(Me.Name + "_Left")
        ' Left, Top, Width and Height are read from settings named after the form with a suffix
        ' such as _Top. Each of these names must exist in My.Settings, because the settings
        ' indexer throws on an unknown name.
        Me.Top = My.Settings.Item(Me.Name + "_Top")
        Me.Width = My.Settings.Item(Me.Name + "_Width")
        Me.Height = My.Settings.Item(Me.Name + "_Height")
        ' MaximizeBox is also a per-form setting, and it decides below whether the maximum size is
        ' capped.
        Me.MaximizeBox = My.Settings.Item(Me.Name + "_MaximizeBox")

        ' Maximum Size
        If Me.MaximizeBox = True Then

            ' Dislpay Size Get
            Dim DisplaySize As New System.Drawing.Bitmap(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width,
                    System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)

            ' Display Size Set
            Me.MaximumSize = DisplaySize.Size
            ' The bitmap is built only to read its Size, which equals the primary screen's bounds,
            ' and is disposed at once. The form's maximum size is therefore the primary screen's
            ' size, even on another monitor.
            DisplaySize.Dispose()

        End If

        ' Initialize Control position check
        FormPositionCheck(ThisModuleName, Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        ' User.ConfigFile Path Check
        If UserConfigPathFile = "" Then
            ' When no user.config path is known, the three buttons that show, browse or open that
            ' path are disabled.
            Me.ButtonUserConfigFolder.Enabled = False
            Me.ButtonFolder.Enabled = False
            Me.ButtonViewer.Enabled = False
        End If

        ' Control Flag Initialize
        Timer1Sec.Enabled = True

        ' Timer1Sec is already running at this point, so its ticks start hiding the export, edit
        ' and import buttons.
        FormSettingLoad(ThisModuleName)

    End Sub

    ''' <summary>
    ''' Only the first change after load or after a save has an effect here: it enables and
    ''' highlights Save, focuses it and makes Enter press it. Later changes find Save already
    ''' enabled. The edited value is already in My.Settings, because the grid is bound to that
    ''' object.
    ''' </summary>
    Private Sub PropertyGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid.PropertyValueChanged

        Dim CallModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        If ButtonSave.Enabled = False Then
            ButtonSave.Enabled = True
            ButtonSave.BackColor = Color.Aquamarine
            ButtonSave.Select()
            Me.AcceptButton = ButtonSave
        End If

    End Sub

    ''' <summary>
    ''' Saves every setting to disk and reloads it so the grid shows what was stored. It then
    ''' disables Save until the next change and sets up the ReStart button.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        Dim CallModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        Cursor.Current = Cursors.WaitCursor
        ButtonReturn.BackColor = Color.FromKnownColor(KnownColor.Control)
        My.Settings.Save()
        My.Settings.Reload()
        Me.Refresh()
        Cursor.Current = Cursors.Default
        ButtonSave.BackColor = Color.FromKnownColor(KnownColor.Control)
        ButtonSave.Enabled = False
        ' ButtonEnd_Click tests for this exact caption. With it, that handler restarts the
        ' application; with any other caption, it closes the form and ends the process.
        ButtonReStart.Text = "ReStart"
        ButtonReStart.ForeColor = Color.Black
        ButtonReStart.BackColor = Color.Yellow
        ButtonReStart.Select()

    End Sub

    ''' <summary>
    ''' Reload discards grid changes that were not saved. The form then closes, and the main form is
    ''' shown and set up again through FormMain.FormMainLoad.
    ''' </summary>
    Private Sub ButtonReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReturn.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        Cursor.Current = Cursors.WaitCursor
        ButtonReturn.BackColor = Color.DeepSkyBlue
        My.Settings.Reload()
        Me.Refresh()

        Me.Close()

        ' Return Main Form
        FormMain.Show()
        Cursor.Current = Cursors.Default
        FormMain.FormMainLoad(ThisModuleName)

    End Sub

    ''' <summary>
    ''' Handles the ReStart button despite its name. With the caption "ReStart", set after a save or
    ''' an import, it restarts the application. With any other caption it turns the button
    ''' orange-red, closes the form and ends the process with End.
    ''' </summary>
    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonReStart.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' ReStart Button Click
        If ButtonReStart.Text = "ReStart" Then

            'ReStart
            Application.Restart()
            ' Return keeps the close-and-End path below from running once the restart has been
            ' requested.
            Return

        End If

        Cursor.Current = Cursors.WaitCursor
        ButtonReStart.BackColor = Color.OrangeRed
        Me.Refresh()

        Me.Close()
        Cursor.Current = Cursors.Default

        End

    End Sub

    ''' <summary>
    ''' Saves the bounds only in the Normal state, so a minimized or maximized window never
    ''' overwrites the stored position. Because Save writes the whole settings object, any grid
    ''' edits not yet saved reach disk here as well.
    ''' </summary>
    Private Sub FormSetting_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.Item(Me.Name + "_Left") = Me.Left
            My.Settings.Item(Me.Name + "_Top") = Me.Top
            My.Settings.Item(Me.Name + "_Width") = Me.Width
            My.Settings.Item(Me.Name + "_Height") = Me.Height
            My.Settings.Save()
        End If

    End Sub

    Private Sub ButtonAdmin_Click(sender As Object, e As EventArgs) Handles ButtonAdmin.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' Only hides this form; the instance and its binding to My.Settings stay alive.
        Me.Hide()

    End Sub

    Private Sub ButtonGuide_Click(sender As Object, e As EventArgs) Handles ButtonGuide.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' Only hides this form, the same as the Admin button.
        Me.Hide()

    End Sub

    Private Sub PictureBoxSizeChange_Click(sender As Object, e As EventArgs) Handles PictureBoxSizeChange.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

    End Sub

    ''' <summary>
    ''' Rebinds the grid to My.Settings by calling FormSettingLoad again, which also returns the
    ''' focus to Return.
    ''' </summary>
    Private Sub ComboBoxFormName_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        FormSettingLoad(ThisModuleName)

    End Sub

    ''' <summary>
    ''' Pairs each `&lt;setting name="..."&gt;` line of the exe.config with the line that follows
    ''' it. Finding a name only stores it; the pending name is written on the next pass, because the
    ''' write check runs before the name check in each pass. Any exception, including an unknown
    ''' setting name, is logged and shown, and then the process ends.
    ''' </summary>
    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' Timer1Sec stays off from here until the closing dialog has been answered.
        Timer1Sec.Enabled = False

        ' APP.Config の設定項目出力
        Dim LineHead1 As String = "            <setting name="""
        ' LineHead1 is 12 spaces plus `<setting name="`, which is 27 characters, so a name starts
        ' at character 28 of a matching line.
        Dim LineHead1Len As Integer = Len(LineHead1)
        Dim SettingName As String = ""
        Dim LineHead2 As String = "                <value>"
        Dim LineHead2Len As Integer = Len(LineHead2)
        Dim SettingValue As String = ""

        ' The exact text of an empty value element at the 16-space indent, compared against the
        ' whole line.
        Dim NullValue As String = "                <value />"

        Dim ReadRecord As String = ""

        Dim ExportCount As Integer = 0
        Dim SettingCount As Integer = 0

        ' The config is read as UTF-8, and both CSV files are written as Shift_JIS, each
        ' overwritten from the start because append is False.
        Dim ReadFile As New StreamReader(SettingPathFileName, System.Text.Encoding.GetEncoding("UTF-8"))
        Dim WriteFile As New StreamWriter(ExportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim InportFile As New StreamWriter(InportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))

        ButtonExport.BackColor = Color.Pink
        Me.Refresh()

        ' Blocks the UI thread for half a second after the pink button has been repainted.
        System.Threading.Thread.Sleep(500)

        Try
            ' User.Config 編集読込
            While ReadFile.Peek() > -1

                ' Read Record
                ReadRecord = ReadFile.ReadLine()
                ' Counts every line of the config, not only settings; SettingCount counts the
                ' pairs actually written.
                ExportCount += 1

                ' Write Setting
                If SettingName <> "" Then

                    ' 設定値の取得
                    If ReadRecord = NullValue Then
                        SettingValue = ""
                    Else
                        ' LineHead2 is 16 spaces plus `<value>`, 23 characters. If no "<" follows,
                        ' as in a value that spans lines, InStr returns 0 and the value is empty.
                        SettingValue = Mid(ReadRecord, LineHead2Len + 1, Math.Max(0, InStr(LineHead2Len + 2, ReadRecord, "<") - LineHead2Len - 1))
                    End If

                    ' .Config.Setting 値の取得
                    SettingValue = My.Settings.Item(SettingName)

                    ' InStr returns the position of the first double quote, and any non-zero
                    ' position counts as True. A value such as a"b is written as 'a"b, and Import
                    ' removes that leading apostrophe only when the value also holds a double
                    ' quote.
                    If InStr(SettingValue, """") Then
                        SettingValue = "'" & SettingValue
                    End If

                    ' Values are written without quoting. Import splits only at the first comma,
                    ' so a value that contains commas, such as 1,2,3, comes back whole.
                    WriteFile.WriteLine(SettingName & "," & SettingValue)
                    InportFile.WriteLine(SettingName & "," & SettingValue)

                    ' Clearing the name closes the pair, so only the one line after a name line is
                    ' used for that name.
                    SettingName = ""
                    SettingValue = ""
                    SettingCount += 1

                End If

                If Strings.Left(ReadRecord, LineHead1Len) = LineHead1 Then
                    ' The name runs from character 28 up to the next double quote, searched from
                    ' character 29. For `            <setting name="Color" serializeAs="String">`
                    ' the quote is at 33, which gives a length of 33 - 27 - 1 = 5 and the name
                    ' Color.
                    SettingName = Mid(ReadRecord, LineHead1Len + 1, InStr(LineHead1Len + 2, ReadRecord, """") - LineHead1Len - 1)
                End If

            End While

            ' Close
            InportFile.Close()
            WriteFile.Close()
            ReadFile.Close()

        Catch ex As Exception
            ButtonExport.BackColor = Color.Magenta
            ' The message carries the number of config lines read so far and the line being
            ' processed. After the message is logged and shown, End stops the whole process.
            DialogMessage = "  Record count = " & (ExportCount).ToString & vbCrLf &
                            "   Source line = 375" & " , " & FuncCurrentLineNumberGet(396) & vbCrLf &
                            "     Read data = '" & ReadRecord & "'" & vbCrLf &
                            vbCrLf &
                            "Export でエラーが発生しました。" & vbCrLf &
                            vbCrLf &
                            "    強制終了します。" & vbCrLf &
                            vbCrLf &
                            ex.Message

            SettingErrorLog(ThisModuleName, DialogMessage)

            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
            ButtonExport.BackColor = Color.FromKnownColor(KnownColor.Control)
            Me.Refresh()
            End

        End Try

        ' Stored and saved so that Import can show its progress as the record number over this
        ' total.
        My.Settings.Item("MySettingCount") = SettingCount
        My.Settings.Save()

        DialogMessage = "エクスポート が完了しました。" & vbCrLf &
                        vbCrLf &
                        "    レコード数     " & Format(ExportCount, "##,##0") & vbCrLf &
                        "       設定数     " & Format(SettingCount, "##,##0") & vbCrLf &
                        vbCrLf

        ' 編集可能とする
        ButtonEdit.Enabled = False
        ' With Excel and the workbook present, Edit is enabled if either CSV exists. Otherwise
        ' only the import CSV decides, since that is the second file Edit opens in that case.
        If ExcelInstallFlag = True And ExcelFileExistFlag = True Then
            DialogMessage = DialogMessage & "編集をしますか？'Excel 有り"
            ButtonEdit.Enabled() = (System.IO.File.Exists(ExportPathFileName) = True) Or (System.IO.File.Exists(InportPathFileName) = True)

        Else
            DialogMessage = DialogMessage & "編集をしますか？'Excel 無し"

            ButtonEdit.Enabled = (System.IO.File.Exists(InportPathFileName) = True)

        End If

        ' Return Color Set
        ButtonExport.BackColor = Color.FromKnownColor(KnownColor.Control)
        Me.Refresh()

        ' DefaultButton2 makes No the default answer. Yes runs the Edit button's click through
        ' PerformClick.
        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, DialogTitle)
        If DialogAnswer = MsgBoxResult.Yes Then

            ButtonEdit.PerformClick()

        End If

        Timer1Sec.Enabled = True

        ButtonReturn.Select()

    End Sub

    ''' <summary>
    ''' Opens the export CSV with its associated program and waits half a second. It then opens
    ''' either the Excel workbook or the import CSV, chosen by the same two flags Export used to
    ''' enable this button.
    ''' </summary>
    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        System.Diagnostics.Process.Start(ExportPathFileName)

        ' Wait 0.5 - Sec
        System.Threading.Thread.Sleep(500)
        Timer1Sec.Enabled = False

        If ExcelInstallFlag = True And ExcelFileExistFlag = True Then

            System.Diagnostics.Process.Start(ExcelPathFileName)

        Else
            System.Diagnostics.Process.Start(InportPathFileName)

        End If
        Timer1Sec.Enabled = True

        ButtonReturn.Select()

    End Sub

    ''' <summary>
    ''' Splits each CSV line at its first comma into a name and a value. The value's text picks the
    ''' type: empty, True or False in any letter case, a number, or otherwise a string. A failed
    ''' assignment is logged to the desktop file. Until the user agrees to continue, each failure
    ''' also brings an OK/Cancel prompt, where Cancel ends the process.
    ''' </summary>
    Private Sub ButtonInport_Click(sender As Object, e As EventArgs) Handles ButtonInport.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        Cursor.Current = Cursors.WaitCursor
        Timer1Sec.Enabled = False

        LabelInportData.Visible = True
        LabelInportData.Text = "InportData"

        ' APP.Config の設定項目出力
        Dim ReadRecord As String
        Dim ReadRecordUpper As String
        Dim SettingName As String = ""
        Dim SettingValue As String
        Dim InportCount As Integer = 0
        ' The total written by the last Export, used only as the denominator in progress and error
        ' messages. The indexer returns an Object, which is converted to Integer here.
        Dim SettingCount As Integer = My.Settings.Item("MySettingCount")
        Dim WriteCount As Integer = 0
        Dim IntegerVal As Integer
        Dim SingleVal As Single

        Dim InportFile As New StreamReader(InportPathFileName, System.Text.Encoding.GetEncoding("Shift-JIS"))

        ' While this is True, every record that reaches the numeric-or-string branch is followed
        ' by a Yes/No/Cancel prompt. Answering No sets it to False for the rest of the file. Empty
        ' and True/False values never bring the prompt.
        Dim InportEndPromp As Boolean = True
        ' Set when an Integer or Single value could not be stored as that type and the string
        ' fallback ran. It is reset at each such record, so after the loop it reflects only the
        ' last one.
        Dim Value_Str_Flag As Boolean = False

        Dim SettingType As String = ""

        ButtonInport.BackColor = Color.Pink
        Me.Refresh()

        While InportFile.Peek > -1

            ' Read Record
            ReadRecord = InportFile.ReadLine
            InportCount += 1

            ' LabelInportData Update
            LabelInportData.Text = "InportCount = " + InportCount.ToString

            ' Setting Name Value Check
            If InStr(ReadRecord, ",") = 0 Then

                ' A line without a comma is reported, then still handled with the whole line as
                ' the name and an empty value, so the empty-value branch below tries to set it.
                SettingName = ReadRecord
                SettingValue = ""

                DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                            "   Source line = 504" & " , " & FuncCurrentLineNumberGet(531) & vbCrLf &
                            "     Read data = '" & ReadRecord & "'" & vbCrLf &
                            vbCrLf &
                            "エラーが発生しました。" & vbCrLf &
                            vbCrLf &
                            "    データに , (カンマ) がありません。 "

                SettingErrorLog(ThisModuleName, DialogMessage)

                If ErrorLogOutFlag = False Then
                    DialogMessage = DialogMessage & vbCrLf &
                                    vbCrLf &
                                    "デスクトップにエラー内容を出力して処理を継続します。"

                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                    If DialogAnswer = MsgBoxResult.Cancel Then End
                    ErrorLogOutFlag = True
                End If

            Else

                ' For Port,8080 the comma is at position 5. That gives the name Port (4
                ' characters) and the value 8080 (9 - 5 = 4 characters taken from the right).
                SettingName = Strings.Left(ReadRecord, InStr(ReadRecord, ",") - 1)
                SettingValue = Strings.Right(ReadRecord, Len(ReadRecord) - InStr(ReadRecord, ","))
                ' Export puts an apostrophe before a value that holds a double quote.
                If Strings.Left(SettingValue, 1) = "'" And InStr(SettingValue, """") > 0 Then
                    ' Mid from 2 drops the apostrophe, so 'a"b becomes a"b. A value that starts
                    ' with an apostrophe but holds no double quote is kept as it is.
                    SettingValue = Mid(SettingValue, 2)
                End If

            End If

            LabelInportData.Text = "InportData " + InportCount.ToString + " '" + ReadRecord + "'"         ' LabelInportData Update

            ' Setting Value Check
            ReadRecordUpper = UCase(SettingValue)
            ' The upper-cased copy is used only for matching, so true, True and TRUE all become
            ' Boolean. The original SettingValue is what gets stored as a string.
            Select Case ReadRecordUpper

                Case ""

                    ' An empty string can be stored only in a setting that takes a String. The
                    ' indexer throws for an unknown name or for a value of the wrong type, and
                    ' either case lands in the Catch.
                    SettingType = "Unspecified"

                    Try
                        ' Setting Value Set
                        My.Settings.Item(SettingName) = ""

                    Catch ex As Exception

                        DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                        "   Source line = 548" & " , " & FuncCurrentLineNumberGet(575) & vbCrLf &
                        "     Read data = '" & ReadRecord & "'" & vbCrLf &
                        vbCrLf &
                        "設定名 = '" & SettingName & "'" & vbCrLf &
                        "変数型 = '" & SettingType & "'" & vbCrLf &
                        "設定値 = '" & SettingValue & "'" & vbCrLf &
                        vbCrLf &
                        "エラーが発生しました。" & vbCrLf &
                        vbCrLf &
                        "    設定値が 空文字列 です。" & vbCrLf &
                        vbCrLf &
                        ex.Message

                        SettingErrorLog(ThisModuleName, DialogMessage)

                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf &
                            vbCrLf &
                            "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                            If DialogAnswer = MsgBoxResult.Cancel Then End
                            ErrorLogOutFlag = True
                        End If

                    End Try

                Case "TRUE"

                    ' Boolean True is stored here, so the setting must be a Boolean or the indexer
                    ' rejects the value.
                    SettingType = "Boolean"

                    Try
                        ' Setting Value Set
                        My.Settings.Item(SettingName) = True

                    Catch ex As Exception

                        DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                        "   Source line = 587" & " , " & FuncCurrentLineNumberGet(614) & vbCrLf &
                        "     Read data = '" & ReadRecord & "'" & vbCrLf &
                        vbCrLf &
                        "設定名 = '" & SettingName & "'" & vbCrLf &
                        "変数型 = '" & SettingType & "'" & vbCrLf &
                        "設定値 = '" & SettingValue & "'" & vbCrLf &
                        vbCrLf &
                        "エラーが発生しました。" & vbCrLf &
                        vbCrLf &
                        "    設定値を True に変更するのに失敗しました。" & vbCrLf &
                        vbCrLf &
                        ex.Message

                        SettingErrorLog(ThisModuleName, DialogMessage)

                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf &
                            vbCrLf &
                            "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                            If DialogAnswer = MsgBoxResult.Cancel Then End
                            ErrorLogOutFlag = True
                        End If

                    End Try

                Case "FALSE"

                    SettingType = "Boolean"

                    Try
                        ' Setting Value Set
                        My.Settings.Item(SettingName) = False

                    Catch ex As Exception

                        DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                        "   Source line = 628" & " , " & FuncCurrentLineNumberGet(655) & vbCrLf &
                        "     Read data = '" & ReadRecord & "'" & vbCrLf &
                        vbCrLf &
                        "設定名 = '" & SettingName & "'" & vbCrLf &
                        "変数型 = '" & SettingType & "'" & vbCrLf &
                        "設定値 = '" & SettingValue & "'" & vbCrLf &
                        vbCrLf &
                        "エラーが発生しました。" & vbCrLf &
                        vbCrLf &
                        "    設定値を False に変更するのに失敗しました。" & vbCrLf &
                        vbCrLf &
                        ex.Message

                        SettingErrorLog(ThisModuleName, DialogMessage)

                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf &
                            vbCrLf &
                            "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                            If DialogAnswer = MsgBoxResult.Cancel Then End
                            ErrorLogOutFlag = True
                        End If

                    End Try

                Case Else

                    ' ValueType is the character position in the scan below, not a type code.
                    Dim ValueType As Integer = 0

                    Dim ValueInteger As Boolean = False
                    Dim ValueSingle As Boolean = False

                    Dim InputChar As String
                    Dim InputCharLen As Integer

                    InputCharLen = Len(SettingValue)
                    ' Scans the value left to right: signs are skipped, a digit sets ValueInteger,
                    ' a point sets ValueSingle, and the first other character stops the scan. Only
                    ' the text before that character counts. 12.5 gives Single, -3 gives Integer,
                    ' .5 gives Single, a lone point or abc gives String, and 12px gives Integer.
                    For ValueType = 1 To InputCharLen

                        ' Value Type Check
                        InputChar = Mid(SettingValue, ValueType, 1)
                        Select Case InputChar

                            Case "+", "-"

                            Case "0" To "9"

                                ValueInteger = True

                            Case "."

                                ValueSingle = True

                            Case Else

                                Exit For ' Loop

                        End Select

                    Next

                    ' Both marks make Single, digits alone make Integer, and a point without a
                    ' digit or no mark at all makes String.
                    If ValueInteger = True And ValueSingle = True Then
                        ' Single Value
                        SettingType = "Single"
                    ElseIf ValueInteger = True Then
                        ' Integer Value
                        SettingType = "Integer"
                    Else
                        ' String Value
                        SettingType = "String"
                    End If

                    Select Case SettingType

                        Case "String"

                            Try
                                ' Setting Vaue Set
                                My.Settings.Item(SettingName) = SettingValue

                            Catch ex As Exception

                                DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                "   Source line = 700" & " , " & FuncCurrentLineNumberGet(727) & vbCrLf &
                                "     Read data = '" & ReadRecord & "'" & vbCrLf &
                                vbCrLf &
                                "設定名 = '" & SettingName & "'" & vbCrLf &
                                "変数型 = '" & SettingType & "'" & vbCrLf &
                                "設定値 = '" & SettingValue & "'" & vbCrLf &
                                vbCrLf &
                                "エラーが発生しました。" & vbCrLf &
                                vbCrLf &
                                "    設定名 " & SettingName & " が未定義です。" & vbCrLf &
                                vbCrLf &
                                ex.Message

                                SettingErrorLog(ThisModuleName, DialogMessage)

                                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                If ErrorLogOutFlag = False Then
                                    DialogMessage = DialogMessage & vbCrLf &
                                    vbCrLf &
                                    "デスクトップにエラー内容を出力して処理を継続します。"

                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                    If DialogAnswer = MsgBoxResult.Cancel Then End
                                    ErrorLogOutFlag = True
                                End If

                            End Try

                        Case "Integer"

                            ' The Try covers both the parse and the assignment, so a parse failure
                            ' and a setting that rejects an Integer both fall back to storing the
                            ' text. For a String setting holding 0123, the parse gives 123, the
                            ' assignment throws for the wrong type, and 0123 is stored instead.
                            ' Digits beyond Int32's range also throw and take the same fallback.
                            Value_Str_Flag = False
                            Try
                                ' Setting Value Integer
                                IntegerVal = Int32.Parse(SettingValue)
                                ' Setting Value Integer Set
                                My.Settings.Item(SettingName) = IntegerVal
                            Catch ex As Exception
                                ' Setting Value Sting Flag
                                Value_Str_Flag = True
                            End Try

                            ' Setting Value String
                            If Value_Str_Flag = True Then

                                Try
                                    ' Setting Vaue Set
                                    My.Settings.Item(SettingName) = SettingValue

                                Catch ex As Exception

                                    DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                    "   Source line = 754" & " , " & FuncCurrentLineNumberGet(781) & vbCrLf &
                                    "     Read data = '" & ReadRecord & "'" & vbCrLf &
                                    vbCrLf &
                                    "設定名 = '" & SettingName & "'" & vbCrLf &
                                    "変数型 = '" & SettingType & "'" & vbCrLf &
                                    "設定値 = '" & IntegerVal.ToString & "' , '" & SettingValue & "'" & vbCrLf &
                                    vbCrLf &
                                    "Integer としての設定に失敗しました。" & vbCrLf &
                                    vbCrLf &
                                    "String  としての設定も失敗しました。" & vbCrLf &
                                    vbCrLf &
                                    ex.Message

                                    SettingErrorLog(ThisModuleName, DialogMessage)

                                    If ErrorLogOutFlag = False Then
                                        DialogMessage = DialogMessage & vbCrLf &
                                        vbCrLf &
                                        "デスクトップにエラー内容を出力して処理を継続します。"

                                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                        If DialogAnswer = MsgBoxResult.Cancel Then End
                                        ErrorLogOutFlag = True
                                    End If

                                End Try

                            End If

                        Case "Single"

                            ' Single.Parse reads the text with the current culture's decimal
                            ' separator. 1.2.3 is classed as Single but fails to parse and takes
                            ' the string fallback. A setting of another numeric type rejects the
                            ' Single value and then the string as well.
                            Value_Str_Flag = False
                            Try
                                ' Setting Value Integer
                                SingleVal = Single.Parse(SettingValue)
                                ' Setting Value Integer Set
                                My.Settings.Item(SettingName) = SingleVal
                            Catch ex As Exception
                                ' Setting Value Sting Flag
                                Value_Str_Flag = True
                            End Try

                            ' Setting Value String
                            If Value_Str_Flag = True Then

                                Try
                                    ' Setting Vaue Set
                                    My.Settings.Item(SettingName) = SettingValue

                                Catch ex As Exception

                                    DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                    "   Source line = 806" & " , " & FuncCurrentLineNumberGet(833) & vbCrLf &
                                    "     Read data = '" & ReadRecord & "'" & vbCrLf &
                                    vbCrLf &
                                    "設定名 = '" & SettingName & "'" & vbCrLf &
                                    "変数型 = '" & SettingType & "'" & vbCrLf &
                                    "設定値 = '" & SingleVal.ToString & "' , '" & SettingValue & "'" & vbCrLf &
                                    vbCrLf &
                                    "Single としての設定に失敗しました。" & vbCrLf &
                                    vbCrLf &
                                    "String  としての設定も失敗しました。" & vbCrLf &
                                    vbCrLf &
                                    ex.Message

                                    SettingErrorLog(ThisModuleName, DialogMessage)

                                    If ErrorLogOutFlag = False Then
                                        DialogMessage = DialogMessage & vbCrLf &
                                        vbCrLf &
                                        "デスクトップにエラー内容を出力して処理を継続します。"

                                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                        If DialogAnswer = MsgBoxResult.Cancel Then End
                                        ErrorLogOutFlag = True
                                    End If

                                End Try
                            End If

                        Case Else

                            Try
                                ' Setting Vaue Set
                                My.Settings.Item(SettingName) = SettingValue

                            Catch ex As Exception

                                DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                "   Source line = 845" & " , " & FuncCurrentLineNumberGet(872) & vbCrLf &
                                "     Read data = '" & ReadRecord & "'" & vbCrLf &
                                vbCrLf &
                                "設定名 = '" & SettingName & "'" & vbCrLf &
                                "変数型 = '" & SettingType & "'" & vbCrLf &
                                "設定値 = '" & SettingValue & "'" & vbCrLf &
                                vbCrLf &
                                "エラーが発生しました。" & vbCrLf &
                                vbCrLf &
                                "    原因は不明です。" & vbCrLf &
                                vbCrLf &
                                ex.Message

                                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                SettingErrorLog(ThisModuleName, DialogMessage)

                                If ErrorLogOutFlag = False Then
                                    DialogMessage = DialogMessage & vbCrLf &
                                    vbCrLf &
                                    "デスクトップにエラー内容を出力して処理を継続します。"

                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                                    If DialogAnswer = MsgBoxResult.Cancel Then End
                                    ErrorLogOutFlag = True
                                End If

                            End Try

                    End Select

                    ' Write Count 
                    If InportEndPromp = True Then

                        ' The style sum is Question 32 plus AbortRetryIgnore 2 plus OkCancel 1.
                        ' Since 2 + 1 = 3, the buttons are the Yes/No/Cancel set the text
                        ' describes. Because My.Settings.Item(SettingName) is read inside the Try,
                        ' an unknown name lands in the Catch instead of showing this prompt.
                        Try
                            DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                    "     Source line = 885" & " , " & FuncCurrentLineNumberGet(912) & vbCrLf &
                                    "      Read data = '" & ReadRecord & "'" & vbCrLf &
                                    vbCrLf &
                                    "設定名 = '" & SettingName & "'" & vbCrLf &
                                    "変数型 = '" & SettingType & "'" & vbCrLf &
                                    "設定値 = ' " & My.Settings.Item(SettingName) & "'" & vbCrLf &
                                    vbCrLf &
                                    "はい            見ながら続ける" & vbCrLf &
                                    "いいえ         見ないで続ける" & vbCrLf &
                                    "キャンセル    終了"
                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, DialogTitle)

                        Catch ex As Exception

                            DialogMessage = "  Record count = " & (InportCount).ToString & " / " & (SettingCount).ToString & vbCrLf &
                                                "   Source line = 899" & " , " & FuncCurrentLineNumberGet(926) & vbCrLf &
                                                "     Read data = '" & ReadRecord & "'" & vbCrLf &
                                                vbCrLf &
                                                "設定名 = '" & SettingName & "'" & vbCrLf &
                                                "変数型 = '" & SettingType & "'" & vbCrLf &
                                                "設定値 = '" & SettingValue & "'" & vbCrLf &
                                                vbCrLf &
                                                "エラーが発生しました。" & vbCrLf &
                                                vbCrLf &
                                                "    原因は不明です。" & vbCrLf &
                                                vbCrLf &
                                                "        無視して処理を継続します。" & vbCrLf &
                                                vbCrLf &
                                                ex.Message
                            SettingErrorLog(ThisModuleName, DialogMessage)

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, DialogTitle)
                            If DialogAnswer = MsgBoxResult.Cancel Then
                                End
                            End If

                        End Try

                    End If

                    ' DialogAnswer holds the answer to the last box shown for this record: the
                    ' progress prompt when it ran, otherwise an error box or an answer left from
                    ' an earlier record. Cancel ends the process, No turns off the progress
                    ' prompt, and any other answer continues.
                    Select Case DialogAnswer

                        Case MsgBoxResult.Cancel

                            End

                        Case MsgBoxResult.No

                            InportEndPromp = False

                        Case MsgBoxResult.Yes

                        Case Else

                    End Select

            End Select

            ' Backgroun Color Change
            WriteCount += 1
            ' WriteCount counts every record, failed ones included. The button colour changes
            ' every hundred records: at 100, 300 and 500 it turns pink, and at 200 and 400 it
            ' returns to the normal colour.
            If (WriteCount Mod 200) = 0 Then

                ButtonInport.BackColor = Color.FromKnownColor(KnownColor.Control)
                Me.Refresh()

            ElseIf (WriteCount Mod 100) = 0 Then

                ButtonInport.BackColor = Color.Pink
                Me.Refresh()

            End If

        End While

        ' Ends the desktop log with a marker line only when Value_Str_Flag is still set, which
        ' depends on the last Integer or Single record.
        If Value_Str_Flag = True Then
            SettingErrorLog(ThisModuleName, "****** End Of ErrorLogt ********************************")
        End If

        LabelInportData.Visible = False

        ButtonInport.BackColor = Color.HotPink
        Me.Refresh()

        ' One Save after the loop writes every assigned value; until this point the imported
        ' values exist only in memory.
        My.Settings.Save()

        InportFile.Close()

        ' Repaints the grid so it shows the imported values from the shared My.Settings object.
        PropertyGrid.Refresh()

        DialogMessage = "インポート が完了しました。" & vbCrLf &
                        vbCrLf &
                        "    設定項目数  " & Format(WriteCount, "##,##0")

        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information, DialogTitle)

        ButtonInport.BackColor = Color.FromKnownColor(KnownColor.Control)
        ButtonReturn.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Sets up ReStart the same way ButtonSave_Click does, so its next click restarts the
        ' application.
        ButtonReStart.Text = "ReStart"
        ButtonReStart.BackColor = Color.Yellow

        Me.Refresh()

        Cursor.Current = Cursors.Default

        Timer1Sec.Enabled = True

        ButtonReStart.Select()

    End Sub

    ''' <summary>
    ''' Hides the export, edit and import buttons on each tick; nothing in this form makes them
    ''' visible again.
    ''' </summary>
    Private Sub Timer1Sec_Tick(sender As Object, e As EventArgs) Handles Timer1Sec.Tick

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ButtonExport.Visible = False
        ButtonEdit.Visible = False
        ButtonInport.Visible = False

    End Sub

    Private Sub ButtonConfigFilePath_Click(sender As Object, e As EventArgs) Handles ButtonUserConfigFolder.Click
        ' Shows the user.config path, as returned by FuncFolderResolution, in an OK-only message
        ' box.
        MsgBox(FuncFolderResolution($"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}",
                                    UserConfigPathFile, "", 3, 2), MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkOnly, "  User.Config.FilePath")
        ButtonReturn.Select()
    End Sub

    Private Sub ButtonFolder_Click(sender As Object, e As EventArgs) Handles ButtonFolder.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' The /select, switch opens Explorer on the folder with the user.config file highlighted.
        System.Diagnostics.Process.Start("EXPLORER.EXE", "/select," + UserConfigPathFile)

        ButtonReturn.Select()

    End Sub

    Private Sub ButtonViewer_Click(sender As Object, e As EventArgs) Handles ButtonViewer.Click

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        ' Opens the user.config file itself in Notepad.
        System.Diagnostics.Process.Start("NotePad.EXE", UserConfigPathFile)

        ButtonReturn.Select()

    End Sub

    ''' <summary>
    ''' Appends one entry to a text file on the desktop. Before the first entry it writes a header
    ''' with the form caption, then a timestamp to the millisecond, a separator, the running
    ''' ErrorCount, the message and a closing separator. The file is opened in append mode as
    ''' Shift_JIS and closed on every call, so each entry is on disk before the caller's message box
    ''' appears.
    ''' </summary>
    Private Sub SettingErrorLog(ByVal CallModule As String, ByVal ErrorMessage As String)

        Dim ThisModuleName As String = $"{ThisFormName}.{System.Reflection.MethodBase.GetCurrentMethod().Name}"

        SettingErrorFlag = True

        ErrorLogCount = ErrorLogCount + 1

        ' LogFileName Set
        If ErrorLogFileName = "" Then

            Dim todayString As String
            ' The en-US culture makes the weekday abbreviation English, such as Mon, whatever the
            ' system language.
            todayString = Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            ' The name joins ProgramTitle, the date as yyyy_MM_dd, the weekday and the time as
            ' HH_mm_ss. A new form instance that logs in a different second therefore starts a new
            ' file.
            ErrorLogFileName = ProgramTitle & " " &
                Format(Now(), "yyyy_MM_dd") & "  " & todayString & "  " & System.DateTime.Now.ToString("HH_mm_ss") &
                " SettingErrorLog.txt"

        End If

        ' ErrorLogFileOpen
        Dim ErrorLogFile As New StreamWriter(ErrorLogPathName & "\" & ErrorLogFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))

        ' Write Date
        If ErrorLogCount = 1 Then
            ' ErrorLogCount is 1 only on the first entry of this form instance, so the caption
            ' header is written once per file.
            ErrorLogFile.Write(Me.Text & vbCrLf)
            ErrorLogFile.Write(vbCrLf)
        End If

        ErrorLogFile.Write(Format(Now, "yyyy/MM/dd") & "  " & Format(Now, "HH:mm:ss.fff") & vbCrLf)
        ErrorLogFile.Write("----------------------------------------------------------------" & vbCrLf)
        ErrorLogFile.Write("    ErrorCount = " & ErrorLogCount.ToString & vbCrLf)
        ErrorLogFile.Write(ErrorMessage & vbCrLf)
        ErrorLogFile.Write("----------------------------------------------------------------" & vbCrLf)
        ErrorLogFile.Write(vbCrLf)

        ErrorLogFile.Close()

    End Sub

End Class
