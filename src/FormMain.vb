' Captures a whole monitor, a fixed screen rectangle or the foreground window into a bitmap and
' shows it in PictureBox1. The result then goes to the clipboard or is written as a PNG file,
' depending on which storage radio button is checked. The two shared capture functions read the
' controls of the default FormMain instance. Every capture handler therefore fills TextBoxFileName
' before calling them, because the save step reads that text box. FormMain_Load stores each
' monitor's geometry in the shared ScreenData table, and the monitor buttons, labels and panel
' layout all read it by 1-based row. A one-second timer repeats a capture by clicking the button
' named in the CaptureButton setting, and a Ctrl+click on a capture button makes it that target
' instead of capturing.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Imports VelteRio.ModuleInitialize

''' <summary>
''' Button colours carry state between handlers. LemonChiffon means idle, and LightCyan marks the
''' stored interval target while an interval is chosen. Cyan marks a capture in progress. Most check
''' boxes and text boxes write their value into My.Settings as soon as they change.
''' </summary>
Public Class FormMain

    ' *************************************************************************************************
    '       スタティック
    ' -------------------------------------------------------------------------------------------------

    Private ThisFormName As String = ""

    '内部変数

    Private ButtonArray As Button()
    Private ButtonArrayIndex(6) As Integer
    Private ButtonIndex As Integer = 0
    Private CtrlInterruptFlag As Boolean = False

    ''' <summary>
    ''' 設定されたウィンドウをアクティブにする
    ''' </summary>
    ''' <param name="hWnd">アクティブにしたウィンドウのハンドル</param>
    ''' <returns>成功ならTrue、失敗時にFalseを返す</returns>
    Private Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' ウィンドウを取得する
    ''' </summary>
    ''' <param name="lpClassName">ウィンドウのクラス名を指定します。(詳細は備考)</param>
    ''' <param name="lpWindowName">ウィンドウのタイトルを指定します。</param>
    ''' <returns>関数が成功すると、ウィンドウのハンドルが返ります！失敗すると NULL が返ります。</returns>
    Private Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' 指定されたウィンドウのデバイスコンテキストの ハンドル を取得します。
    ''' </summary>
    ''' <param name="hwnd">デバイスコンテキストのハンドルを取得したいウィンドウのハンドルを指定します。</param>
    ''' <returns>関数が成功すると、デバイスコンテキストのハンドルを返します。失敗すると NULL が返ります</returns>
    <DllImport("user32.dll")>
    Private Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' すべてのポップアップウィンドウ、フローティングウィンドウ、ポップアップメニュー、
    ''' サブウィンドウの最前面のウィンドウとなる、唯一のウィンドウのハンドルを取得します。
    ''' </summary>
    ''' <returns>ウィンドウのハンドル</returns>
    <DllImport("user32.dll")>
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    ''' <summary>
    ''' ウィンドウのスクリーン座標を取得します。
    ''' </summary>
    ''' <param name="hwnd">ウィンドウのハンドル</param>
    ''' <param name="lpRect">ウィンドウの座標</param>
    ''' <returns>関数が成功すれば 0 以外、失敗すれば 0 が返ります</returns>
    <DllImport("user32.dll")>
    Private Shared Function GetWindowRect(ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    End Function

    ''' <summary>
    ''' ディスプレイコンテキストのハンドルを取得します。
    ''' </summary>
    ''' <param name="hwnd">ディスプレイコンテキストのハンドルを返します。</param>
    ''' <returns>関数が成功すると、ディスプレイコンテキストのハンドルを返します。</returns>
    <DllImport("user32.dll")>
    Private Shared Function GetDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' あるデバイスコンテキストから別のデバイスコンテキストにビット・ドメインを転送します。
    ''' </summary>
    ''' <param name="hDestDC">転送先デバイスコンテキストのハンドル</param>
    ''' <param name="x">転送先長方形の左上隅の論理 x 座標</param>
    ''' <param name="y">転送先長方形の左上隅の論理 y 座標</param>
    ''' <param name="nWidth">転送先長方形の論理幅</param>
    ''' <param name="nHeight">転送先長方形の論理高さ</param>
    ''' <param name="hSrcDC">転送元デバイスコンテキストのハンドル</param>
    ''' <param name="xSrc">転送元長方形の左上隅の論理 x 座標</param>
    ''' <param name="ySrc">転送元長方形の左上隅の論理 y 座標</param>
    ''' <param name="dwRop">ラスタオペレーションコード</param>
    ''' <returns>関数が成功すると 0 以外が返ります。失敗すると 0 が返ります</returns>
    <DllImport("gdi32.dll")>
    Private Shared Function BitBlt(ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    End Function

    ''' <summary>
    ''' ディスプレイコンテキストを解放します
    ''' </summary>
    ''' <param name="hwnd">解放するデバイスコンテキストに関連付けられているウィンドウのハンドル</param>
    ''' <param name="hdc">解放するディスプレイコンテキストのハンドル</param>
    ''' <returns>関数が成功すると 1 が返ります。失敗すると 0 が返ります</returns>
    <DllImport("user32.dll")>
    Private Shared Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' ウィンドウの座標
    ''' </summary>
    Private Structure RECT
        ''' <summary>
        ''' The fields are sequential and in Win32 RECT order, so GetWindowRect can fill them by
        ''' reference. Right and bottom are edges, not sizes: left 100 and right 1100 give a width
        ''' of 1000.
        ''' </summary>
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' ラスタオペレーションコード SRCCOPY
    ''' </summary>
    Const SRCCOPY As Integer = &HCC0020

    ''' <summary>
    ''' ラスタオペレーションコード CAPTUREBLT windows API では SRCCOPY&H40000000
    ''' </summary> 
    Const CAPTUREBLT As Integer = &H40000000

    ''' <summary>
    ''' 外部変数 キャプチャー実行
    ''' </summary>
    ''' <param name="CallModule"></param>
    ''' <returns></returns>
    Public Shared Function CaptureSettingScreen(
        ByVal CallModule As String,
        ByVal SettingLeft As Integer,
        ByVal SettingTop As Integer,
        ByVal SettingWidth As Integer,
        ByVal SettingHeight As Integer) As Bitmap
        '
        Dim ThisModuleName As String = "FormMain." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   画面キャプチャーする
        '
        ' Width and height come straight from the caller; for Cutting they come from Val of the
        ' text boxes, which ButtonCutting_Click keeps at 1 or more. A value of zero or less makes
        ' the Bitmap constructor throw ArgumentException, before the screen DC is taken.
        Dim Bmp As New Bitmap(SettingWidth, SettingHeight)
        ' A Graphics over the new bitmap hands out a GDI device context, so BitBlt can write
        ' pixels straight into Bmp.
        Dim Graphic As Graphics = Graphics.FromImage(Bmp)
        Dim HandleGetHdc As IntPtr = Graphic.GetHdc()
        ' GetDC with a zero handle returns the device context of the whole screen. SettingLeft and
        ' SettingTop are therefore virtual-screen coordinates, and they are negative for a monitor
        ' placed left of or above the primary, just as ScreenData stores them.
        Dim HandleGetDC As IntPtr = GetDC(IntPtr.Zero)
        ' Copies SettingWidth by SettingHeight pixels from the screen point (SettingLeft,
        ' SettingTop) to the bitmap's top-left corner with a plain source copy. For example, a
        ' second monitor at X = 1920, Y = 0, sized 1920 by 1080, fills a 1920 by 1080 bitmap from
        ' exactly that area.
        BitBlt(HandleGetHdc, 0, 0, SettingWidth, SettingHeight, HandleGetDC, SettingLeft, SettingTop, SRCCOPY)
        ' The HDC must be handed back to GDI+ before the Graphics is disposed, and the screen DC
        ' is released last. While the HDC is held, GDI+ calls on that Graphics fail, and an
        ' unreleased screen DC would stay taken after every capture.
        Graphic.ReleaseHdc(HandleGetHdc)
        Graphic.Dispose()
        ReleaseDC(IntPtr.Zero, HandleGetDC)
        '
        '   キャプチャーした画面を保存する
        '
        Select Case True
            ' Select Case True runs the first branch whose radio button is checked. With none
            ' checked, nothing is stored and the bitmap is only returned for display.
            Case FormMain.RadioButtonBuffer.Checked
                ' The True argument asks the clipboard to keep the image after this program exits.
                Clipboard.SetDataObject(Bmp, True)
                '
            Case FormMain.RadioButtonDesktop.Checked,
                 FormMain.RadioButtonSpecify.Checked
                ' The file is written only when the path check on TextBoxPathName passes. Its name
                ' comes from TextBoxFileName, which the calling button filled just before this
                ' call, and the image is PNG whatever extension that name carries.
                If FuncPathFileExistsCheck(ThisModuleName, FormMain.TextBoxPathName.Text, "", True) = True Then
                    Bmp.Save(IO.Path.Combine(FormMain.TextBoxPathName.Text, FormMain.TextBoxFileName.Text), ImageFormat.Png)
                    '
                Else
                    '
                    '   エラーメッセージを表示してログを出力する
                    '
                    DialogMessage = "保存に失敗しました。"
                    ' The failure is logged under this function's name and then shown in a modal
                    ' box. The bitmap is still returned and displayed.
                    LogErrorOut(ThisModuleName, DialogMessage)
                    '
                    DialogAnswer = MsgBox(DialogMessage,
                                            vbOKOnly + vbExclamation,
                                            DialogTitle)
                    '
                End If
                '
        End Select
        ' Every caller shows Bmp in PictureBox1 in place of the last capture, which is freed here.
        If FormMain.PictureBox1.Image IsNot Nothing Then FormMain.PictureBox1.Image.Dispose()
        ' The caller owns the bitmap from here on. Each caller assigns it to PictureBox1.Image,
        ' and the next capture disposes it through the line above.
        Return Bmp
        '
    End Function

    ''' <summary>
    ''' Captures the window in the foreground at call time, not a chosen monitor, and stores it
    ''' through the same clipboard or PNG branches as CaptureSettingScreen. The rectangle comes from
    ''' GetWindowRect in screen coordinates and is trimmed by ShadowDot when CheckBoxShadowRemove is
    ''' checked.
    ''' </summary>
    Public Shared Function CaptureActiveWindow() As Bitmap
        '
        Dim HandleForegroundWindow As IntPtr = GetForegroundWindow()
        Dim WindowRect As New RECT
        ' GetWindowRect gives the outer window edges, frame included, so the bitmap size below is
        ' measured from the whole window.
        GetWindowRect(HandleForegroundWindow, WindowRect)
        '
        Dim intShadowWidth As Integer   '   右端の影面積
        Dim intShadowHeight As Integer  '   右端の影面積
        Dim intShadowTopFlat As Integer
        '
        intShadowWidth = 0
        intShadowHeight = 0
        intShadowTopFlat = 0
        ' ShadowDot is read only when the box is checked, and all three trims use that one setting
        ' value.
        If FormMain.CheckBoxShadowRemove.Checked = True Then
            intShadowWidth = My.Settings("ShadowDot")
            intShadowHeight = My.Settings("ShadowDot")
            intShadowTopFlat = My.Settings("ShadowDot")
        End If
        ' With shadow removal on, the width loses ShadowDot twice and the height loses it once.
        ' With it off, the bitmap is the full window rectangle. A width or height of zero or less
        ' makes the Bitmap constructor throw ArgumentException, before the window DC is taken.
        Dim Bmp As New Bitmap(WindowRect.right - WindowRect.left - intShadowWidth - intShadowHeight, WindowRect.bottom - WindowRect.top - intShadowTopFlat)
        Dim Graphic As Graphics = Graphics.FromImage(Bmp)
        Dim HandleGetHdc As IntPtr = Graphic.GetHdc()
        ' GetWindowDC covers the whole window, including title bar and frame, so the source
        ' coordinates of the copy are relative to the window's top-left corner rather than the
        ' screen.
        Dim HandleGetDC As IntPtr = GetWindowDC(HandleForegroundWindow)
        '
        '   画面キャプチャーする
        '
        BitBlt(HandleGetHdc, 0, 0, Bmp.Width - intShadowWidth + intShadowHeight, Bmp.Height, HandleGetDC, intShadowTopFlat, 0, SRCCOPY)
        ' The release order is the same as in CaptureSettingScreen, and the window DC is released
        ' against the window handle it came from.
        Graphic.ReleaseHdc(HandleGetHdc)
        Graphic.Dispose()
        ReleaseDC(HandleForegroundWindow, HandleGetDC)
        '
        '   キャプチャーした画面を保存する
        '
        Select Case True
            ' Same storage rule as in CaptureSettingScreen: clipboard first, otherwise a PNG file
            ' for Desktop or Specify, otherwise only the returned bitmap.
            Case FormMain.RadioButtonBuffer.Checked
                Clipboard.SetDataObject(Bmp, True)
                '
            Case FormMain.RadioButtonDesktop.Checked,
                 FormMain.RadioButtonSpecify.Checked
                ' The path check gets this function's name as a literal string, and a failed check
                ' shows the warning box without the error log call that CaptureSettingScreen
                ' makes.
                If FuncPathFileExistsCheck("FormMain.CaptureActiveWindow", FormMain.TextBoxPathName.Text, "", True) = True Then
                    Bmp.Save(IO.Path.Combine(FormMain.TextBoxPathName.Text, FormMain.TextBoxFileName.Text), ImageFormat.Png)
                    '
                Else
                    '
                    '   エラーメッセージを表示する
                    '
                    DialogMessage = "保存に失敗しました。"
                    '
                    DialogAnswer = MsgBox(DialogMessage,
                                            vbOKOnly + vbExclamation,
                                            DialogTitle)
                    '
                End If
                '
        End Select
        ' Frees the previous preview just before the caller replaces it with Bmp.
        If FormMain.PictureBox1.Image IsNot Nothing Then FormMain.PictureBox1.Image.Dispose()
        Return Bmp
        '
    End Function


    ' *************************************************************************************************
    '       フォーム関数
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' 外部変数 フォーム更新
    ''' </summary>
    ''' <param name="CallModule"></param>
    Public Sub FormMainLoad(ByVal CallModule As String)
        '
        ButtonClose.Select()
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関数
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        ThisFormName = Me.Name
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   初期化処理
        '
        Call Initialize(ThisModuleName)
        '
        '   起動チェック
        '
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' GetProcessesByName counts this process too, so more than one match means another
            ' copy with the same process name is already running. That copy is left alone, and
            ' this form closes.
            MessageBox.Show("既に起動されてます。" & vbCrLf & vbCrLf & _
                            "    多重起動はできません。",
                            DialogTitle,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation,
                            MessageBoxDefaultButton.Button1)
            ' Closing from inside Load ends the form, and Exit Sub keeps the rest of the setup
            ' from touching a closing form.
            Me.Close()
            Exit Sub
        End If
        '
        '   フォームの位置を設定する
        '
        Me.Text = DialogTitle
        '
        Me.Left = My.Settings(Me.Name & "_Left")
        ' These bounds are the ones FormMain_ResizeEnd saved. In the normal path FormPositionCheck
        ' later recentres the form if they are incomplete.
        Me.Top = My.Settings(Me.Name & "_Top")
        Me.Width = My.Settings(Me.Name & "_Width")
        Me.Height = My.Settings(Me.Name & "_Height")
        '
        TextBoxWaitingTime.Text = My.Settings("WaitingTime")
        '
        Dim ScreenNumber As Integer = 0
        '
        '   初期化する
        '
        LogDisplayOut(ThisModuleName, FuncCharacterRepeat(ThisModuleName, "=", 158))
        LogDisplayOut(ThisModuleName, " Application  " & ProgramName)
        ' Takes six characters of ProgramVersion, starting at the fifth, and trims the spaces for
        ' the banner line.
        LogDisplayOut(ThisModuleName, "     Version  " & Trim(Mid(ProgramVersion, 5, 6)))
        LogDisplayOut(ThisModuleName, FuncCharacterRepeat(ThisModuleName, "-", 158))
        '
        '   モニターのサイズを確認する
        '   -----------------------------------------------------------------------------------------
        '
        Dim Displays As Screen() = Screen.AllScreens
        ' Each monitor gets one ScreenData row, numbered from 1 in the order Screen.AllScreens
        ' returns them. Columns 1 to 4 hold the X, Y, Width and Height of its bounds.
        Dim Display As Screen
        For Each Display In Displays
            '
            '   保存用 （  Screen.AllScreens()は、ディスプレイの走査順に取得する）
            '
            If Display.Bounds.X < WindowLimitXMin Then
                ' WindowLimitXMin and WindowLimitYMin only ever move down, so they end at the
                ' smallest left and top edges seen. A monitor at X = -1920 lowers the X limit to
                ' -1920 if it was higher.
                WindowLimitXMin = Display.Bounds.X
            End If
            If Display.Bounds.Y < WindowLimitYMin Then
                WindowLimitYMin = Display.Bounds.Y
            End If
            ScreenNumber += 1
            ScreenData(ScreenNumber, 1) = Display.Bounds.X
            ScreenData(ScreenNumber, 2) = Display.Bounds.Y
            ScreenData(ScreenNumber, 3) = Display.Bounds.Width
            ScreenData(ScreenNumber, 4) = Display.Bounds.Height
            ' ScreenMax ends as the monitor count, which bounds the later loops over ScreenData
            ' and ButtonArray. The log line below pads each value to five characters by prefixing
            ' five spaces and keeping the rightmost five, so 1920 prints as " 1920" and -1920 as
            ' "-1920".
            ScreenMax = ScreenNumber
            '
            LogDisplayOut(ThisModuleName, Display.DeviceName & "  X = " & Strings.Right(Strings.Space(5) & ScreenData(ScreenNumber, 1).ToString, 5) & _
                                          "  Y = " & Strings.Right(Strings.Space(5) & ScreenData(ScreenNumber, 2).ToString, 5) & _
                                          "  Width = " & Strings.Right(Strings.Space(5) & ScreenData(ScreenNumber, 3).ToString, 5) & _
                                          "  Height = " & Strings.Right(Strings.Space(5) & ScreenData(ScreenNumber, 4).ToString, 5))
        Next
        '
        LogDisplayOut(ThisModuleName, FuncCharacterRepeat(ThisModuleName, "=", 158))
        '
        '   設定チェック 初回起動
        '
        If FormSettingShowFlag = True Then
            '
            '   設定フォームを表示する
            '
            FormSetting.ButtonReturn.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' In first-run mode the setting form opens with its return button disabled and greyed
            ' and its restart button in red. The main form then minimizes and hides, skipping all
            ' button, layout and settings setup in the Else branch.
            FormSetting.ButtonReturn.Enabled = False
            FormSetting.ButtonReStart.ForeColor = Color.White
            FormSetting.ButtonReStart.BackColor = Color.Red
            '
            '   設定メニューの表示 FormSetting
            '
            FormSetting.Show()
            Me.WindowState = FormWindowState.Minimized
            ' Hiding after minimizing leaves no visible main window while the setting form is
            ' open.
            Me.Hide()
            '
        Else
            '
            '　　フォームの位置が不完全ならば、起動位置を「中央」にする
            '
            Call FormPositionCheck(ThisModuleName, Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            '
            '   フォーム関連 ボタン処理  0番目と1番目をダミーにする
            '
            ButtonArray = New Button() {ButtonDummy, Button1st, Button2nd, Button3rd, Button4th, Button5th, Button6th}
            ' ButtonArray slot 0 is ButtonDummy and slots 1 to 6 are Button1st to Button6th, so a
            ' button's slot equals its monitor's ScreenData row. Every slot, the dummy included,
            ' shares ButtonArrayUpdate_Click, which finds the slot by comparing the sender.
            For intCtl As Integer = 0 To ButtonArray.Length - 1
                AddHandler ButtonArray(intCtl).Click, AddressOf ButtonArrayUpdate_Click
            Next
            '
            '   スクリーン初期化
            '
            ScreenMax = ScreenNumber
            '
            LabelX1.Text = "X = " & ScreenData(1, 1).ToString
            ' The label groups start out as screen 1 for the first group and screen 2 for the
            ' second. The swapped layouts below overwrite them.
            LabelY1.Text = "Y = " & ScreenData(1, 2).ToString
            LabelWidth1.Text = "Width  = " & ScreenData(1, 3).ToString
            LabelHeight1.Text = "Height = " & ScreenData(1, 4).ToString
            '
            LabelX2.Text = "X = " & ScreenData(2, 1).ToString
            LabelY2.Text = "Y = " & ScreenData(2, 2).ToString
            LabelWidth2.Text = "Width  = " & ScreenData(2, 3).ToString
            LabelHeight2.Text = "Height = " & ScreenData(2, 4).ToString
            '
            '   モニターの配置によって表示を変更
            '   H2  V2  と配置されているモニター台数を仮定している
            '
            If 2 <= ScreenMax Then
                '
                '   組み合わせごとに表示位置を変える
                '
                PanelLeft.Visible = True
                PanelRight.Visible = True
                ' Two monitors with the same left edge count as stacked vertically, and any other
                ' pair counts as side by side. Only rows 1 and 2 are compared, whatever ScreenMax
                ' is.
                If ScreenData(1, 1).ToString = ScreenData(2, 1).ToString Then
                    '
                    '   縦（上下）に並んでいる
                    '
                    If ScreenData(1, 2) < ScreenData(2, 2) Then
                        '
                        ' 　   上に１、下に２が表示されている
                        '
                        DisplayArrangement = "V2"
                        ' With screen 1 above screen 2, the panels stack at tops 38 and 148, each
                        ' 500 by 90, with 48-point number labels.
                        PanelLeft.Left = 32
                        PanelLeft.Top = 38
                        PanelLeft.Width = 500
                        PanelLeft.Height = 90
                        LabelLeftNumber.Left = 80
                        LabelLeftNumber.Top = 10
                        LabelLeftNumber.Font = New Font("MS UI Gothic", 48)
                        LabelLeftPartition.Left = 150
                        LabelLeftPartition.Top = 44
                        PanelRight.Left = 32
                        PanelRight.Top = 148
                        PanelRight.Width = 500
                        PanelRight.Height = 90
                        LabelRightNumber.Left = 80
                        LabelRightNumber.Top = 10
                        LabelRightNumber.Font = New Font("MS UI Gothic", 48)
                        LabelRightPartition.Left = 150
                        LabelRightPartition.Top = 44
                        '
                        '   ボタンの初期化
                        '
                        ButtonArray(2).Left = 12
                        ButtonArray(2).Top = 299
                        Button3rd.Left = 48
                        Button3rd.Top = 263
                        Button4th.Left = 66
                        Button4th.Top = 263
                        '
                    Else
                        '
                        '   上に２、下に１が表示されている
                        '   上に１、下に２と表示されるように変更
                        '
                        DisplayArrangement = "V2"
                        ' With screen 2 above screen 1, PanelLeft stays on top but shows screen
                        ' 2's number and data. Button1st ends at Top 299, below Button2nd at 264,
                        ' so the buttons follow the physical stacking; the final Top values are
                        ' the second pair set further down.
                        PanelRight.Left = 32
                        PanelRight.Top = 140
                        PanelRight.Width = 500
                        PanelRight.Height = 90
                        LabelRightNumber.Left = 80
                        LabelRightNumber.Top = 10
                        LabelRightNumber.Font = New Font("MS UI Gothic", 48)
                        LabelRightPartition.Left = 150
                        LabelRightPartition.Top = 44
                        PanelLeft.Left = 32
                        PanelLeft.Top = 38
                        PanelLeft.Width = 500
                        PanelLeft.Height = 90
                        LabelLeftNumber.Left = 80
                        LabelLeftNumber.Top = 10
                        LabelLeftNumber.Font = New Font("MS UI Gothic", 48)
                        LabelLeftPartition.Left = 150
                        LabelLeftPartition.Top = 44
                        '
                        ButtonArray(1).Left = 12
                        ButtonArray(1).Top = 264
                        ButtonArray(2).Left = 12
                        ButtonArray(2).Top = 299
                        Button3rd.Left = 48
                        Button3rd.Top = 263
                        Button4th.Left = 66
                        Button4th.Top = 263
                        '
                        ButtonArray(1).Top = 299
                        ButtonArray(2).Top = 264
                        '
                        LabelLeftNumber.Text = "２"
                        LabelLeftPartition.Text = "Secondary"
                        LabelRightNumber.Text = "１"
                        LabelRightPartition.Text = "Primary"
                        '
                        LabelX1.Text = "X = " & ScreenData(2, 1).ToString
                        LabelY1.Text = "Y = " & ScreenData(2, 2).ToString
                        LabelWidth1.Text = "Width  = " & ScreenData(2, 3).ToString
                        LabelHeight1.Text = "Height = " & ScreenData(2, 4).ToString
                        '
                        LabelX2.Text = "X = " & ScreenData(1, 1).ToString
                        LabelY2.Text = "Y = " & ScreenData(1, 2).ToString
                        LabelWidth2.Text = "Width  = " & ScreenData(1, 3).ToString
                        LabelHeight2.Text = "Height = " & ScreenData(1, 4).ToString
                        '
                    End If
                    '
                Else
                    '
                    '   横（左右）に並んでいる
                    '
                    DisplayArrangement = "H2"
                    ' Equal X values already went to the vertical branch, so here screen 2 starts
                    ' left of screen 1. Button1st then moves right of Button2nd, and the labels
                    ' swap so they read left to right. For example, screen 1 at X = 0 and screen 2
                    ' at X = -1920 take this branch, while a leftmost screen 1 keeps the designer
                    ' layout.
                    If ScreenData(1, 1) >= ScreenData(2, 1) Then
                        '
                        '   左に２、右に１が表示されている
                        '   左に１、右に２と表示されるように変更
                        '
                        ButtonArray(1).Left = 52
                        ButtonArray(2).Left = 12
                        '
                        LabelLeftNumber.Text = "２"
                        LabelLeftPartition.Text = "Secondary"
                        LabelRightNumber.Text = "１"
                        LabelRightPartition.Text = "Primary"
                        '
                        LabelX1.Text = "X = " & ScreenData(2, 1).ToString
                        LabelY1.Text = "Y = " & ScreenData(2, 2).ToString
                        LabelWidth1.Text = "Width  = " & ScreenData(2, 3).ToString
                        LabelHeight1.Text = "Height = " & ScreenData(2, 4).ToString
                        '
                        LabelX2.Text = "X = " & ScreenData(1, 1).ToString
                        LabelY2.Text = "Y = " & ScreenData(1, 2).ToString
                        LabelWidth2.Text = "Width  = " & ScreenData(1, 3).ToString
                        LabelHeight2.Text = "Height = " & ScreenData(1, 4).ToString
                        '
                    End If
                    '
                End If
                '
                Call LogDisplayOut(ThisModuleName, FuncCharacterRepeat(ThisModuleName, "=", 158))
                '
            End If
            '
            '   ダイアログの四隅コントロール
            '
            Call PanelTopLeftKeisan(ThisModuleName)
            '
            '   ボタンの有効化
            '   モニター台数に応じて、スクリーンボタンを有効化する
            '
            For intLoop As Integer = 2 To ScreenMax
                ' Enables slots 2 to ScreenMax, with ButtonSecondary mirroring slot 2. ButtonArray
                ' holds slots 0 to 6, so this indexing needs ScreenMax to be no larger than 6.
                If intLoop <= ScreenMax Then
                    ButtonArray(intLoop).Enabled = True
                    ButtonArray(intLoop).BackColor = Color.LemonChiffon
                    If intLoop = 2 Then
                        ButtonSecondary.Enabled = True
                        ButtonSecondary.BackColor = Color.LemonChiffon
                    End If
                End If
            Next
            '
            '   コンボボックス更新
            '
            ComboBoxInterval.Items.Clear()
            ' The list is Off, then the saved IntervalSec if any, then 10, 20, 30 and 60, so a
            ' saved value equal to a fixed one appears twice. Only a non-empty IntervalTime
            ' preselects a value and unlocks Start/Stop.
            ComboBoxInterval.Items.Add("Off")
            If My.Settings("IntervalSec") <> "" Then
                ComboBoxInterval.Items.Add(My.Settings("IntervalSec"))
            End If
            ComboBoxInterval.Items.Add("10")
            ComboBoxInterval.Items.Add("20")
            ComboBoxInterval.Items.Add("30")
            ComboBoxInterval.Items.Add("60")
            If IntervalTime <> "" Then
                ComboBoxInterval.Text = IntervalTime
                CheckBoxStartStop.Enabled = True
            End If
            '
            TextBoxCuttingLeft.Text = My.Settings("Cutting_Left")
            ' Settings values go into the text boxes unchanged, and ButtonCutting_Click parses
            ' them with Val at capture time.
            TextBoxCuttingTop.Text = My.Settings("Cutting_Top")
            TextBoxCuttingWidth.Text = My.Settings("Cutting_Width")
            TextBoxCuttingHeight.Text = My.Settings("Cutting_Height")
            '
            '   隠すチェックボックスの更新
            '
            HiddenFlag = My.Settings("Hidden")
            If HiddenFlag = True Then
                ' Changing Checked raises the box's CheckedChanged handler, which writes the same
                ' value back to the settings and saves. The same holds for the top-most and shadow
                ' boxes below.
                CheckBoxHidden.Checked = True
            End If
            '
            '   フォーム最前面チェックボックス
            '
            TopMostFlag = My.Settings("TopMost")
            If TopMostFlag = True Then
                CheckBoxTopMost.Checked = True
            End If
            '
            '   影を取り除くの更新
            '
            ShadowRemoveFlag = My.Settings("ShadowRemove")
            If ShadowRemoveFlag = True Then
                CheckBoxShadowRemove.Checked = True
            End If
            '
            '   画像の保存場所更新
            '
            If IO.Directory.Exists(TextBoxPathName.Text) Then
                ' The path label turns blue when the folder in the path text box exists, which
                ' marks it as clickable for Explorer.
                LabelPathName.ForeColor = Color.Blue
            Else
                LabelPathName.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            End If
            '
            '   ファイル名
            '
            ImageSaveFileName = My.Settings("ImageSaveFileName")
            If ImageSaveFileName <> "" Then
                TextBoxFileName.Text = ImageSaveFileName
            End If
            '
            '   保存場所
            '
            ImageSavePathName = My.Settings("ImageSavePathName")
            ' The Specify option is usable only when the saved folder exists, and it starts
            ' checked only if SpecifyPriority says so. Checking it raises its CheckedChanged
            ' handler, which reruns FormUpdate.
            RadioButtonSpecify.Enabled = IO.Directory.Exists(ImageSavePathName)
            If IO.Directory.Exists(ImageSavePathName) Then
                RadioButtonSpecify.Checked = My.Settings("SpecifyPriority")
            End If
            '
            LabelTargetProcess.Visible = My.Settings("TargetProcessVisible")
            ' The target combo always starts at Active, followed by each non-empty name from
            ' TargetProcess1 to TargetProcess5. Choosing one renames ButtonActive, and
            ' ButtonActive_Click reads that caption as a process name.
            ComboBoxTargetProcess.Visible = My.Settings("TargetProcessVisible")
            ComboBoxTargetProcess.Items.Clear()
            ComboBoxTargetProcess.Text = "Active"
            ComboBoxTargetProcess.Items.Add("Active")
            If My.Settings("TargetProcess1") <> "" Then
                ComboBoxTargetProcess.Items.Add(My.Settings("TargetProcess1"))
            End If
            If My.Settings("TargetProcess2") <> "" Then
                ComboBoxTargetProcess.Items.Add(My.Settings("TargetProcess2"))
            End If
            If My.Settings("TargetProcess3") <> "" Then
                ComboBoxTargetProcess.Items.Add(My.Settings("TargetProcess3"))
            End If
            If My.Settings("TargetProcess4") <> "" Then
                ComboBoxTargetProcess.Items.Add(My.Settings("TargetProcess4"))
            End If
            If My.Settings("TargetProcess5") <> "" Then
                ComboBoxTargetProcess.Items.Add(My.Settings("TargetProcess5"))
            End If
            ' FormUpdate runs last so the path and file boxes match whichever storage radio button
            ' the settings left checked.
            Call FormUpdate(ThisModuleName)
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン
    ''' </summary>
    ''' <param name="CallModule"></param>
    ''' <param name="ButtonName"></param>
    Private Sub ButtonBackColorSetting(ByVal CallModule As String, ByVal ButtonName As String)
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   ボタンの初期化
        '
        ButtonPrimary.BackColor = Color.LemonChiffon
        ButtonArray(1).BackColor = Color.LemonChiffon
        If 2 <= ScreenMax Then
            ButtonSecondary.BackColor = Color.LemonChiffon
            ButtonArray(2).BackColor = Color.LemonChiffon
        End If
        '
        For intLoop As Integer = 3 To ScreenMax
            If intLoop <= ScreenMax Then
                ButtonArray(intLoop).BackColor = Color.LemonChiffon
            End If
        Next
        '
        ButtonActive.BackColor = Color.LemonChiffon
        ButtonCutting.BackColor = Color.LemonChiffon
        '
        Select Case ButtonName
            Case "1"
                ButtonPrimary.BackColor = Color.LightCyan
                ButtonArray(1).BackColor = Color.LightCyan
                ' CaptureButton changes only in memory here, because this method never calls
                ' My.Settings.Save; the other handlers in this file that save settings write it
                ' out with their own value.
                My.Settings("CaptureButton") = ButtonName
                '
            Case "2"
                ButtonSecondary.BackColor = Color.LightCyan
                ButtonArray(2).BackColor = Color.LightCyan
                My.Settings("CaptureButton") = ButtonName
                '
            Case "3", "4", "5", "6"
                ' Val turns the name into the slot number, so "4" selects Button4th. Slots 3 to 6
                ' have no Primary/Secondary twin to repaint.
                ButtonArray(Val(ButtonName)).BackColor = Color.LightCyan
                My.Settings("CaptureButton") = ButtonName
                '
            Case "Active"
                ButtonActive.BackColor = Color.LightCyan
                My.Settings("CaptureButton") = ButtonName
                '
            Case "Cutting"
                ButtonCutting.BackColor = Color.LightCyan
                My.Settings("CaptureButton") = ButtonName
                '
            Case "Reset"
                '
            Case Else
                DialogMessage = "ButtonName が不正です。" & vbCrLf & vbCrLf &
                                "    ModuleName = " & ThisModuleName & vbCrLf & vbCrLf &
                                "     ButtonName = " & ButtonName & vbCrLf & vbCrLf &
                                "無視して継続します。"
                DialogAnswer = MsgBox(DialogMessage,
                                      vbExclamation,
                                      DialogTitle)
                '
        End Select
        '
        Me.Refresh()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン Primary
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonPrimary_Click(sender As Object, e As EventArgs) Handles ButtonPrimary.Click
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            Call ButtonBackColorSetting(ThisModuleName, "1")
            GoTo ExitProsess
        End If
        '
        PanelLeft.Visible = False
        PanelRight.Visible = False
        '
        ButtonPrimary.BackColor = Color.Cyan
        ButtonArray(1).BackColor = Color.Cyan
        Me.Refresh()
        '
        If CheckBoxHidden.Checked = True Then Me.Hide()
        ' With Hidden checked the form is hidden first so it stays out of the shot, and the wait
        ' gives the screen time to redraw without it. The wait is in milliseconds from Val of the
        ' text box: "300" waits 300 ms, and text that does not start with a number waits 0 ms.
        System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
        Me.Refresh()
        '
        TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
        ' Row 1 of ScreenData supplies the primary monitor's rectangle.
        PictureBox1.Image = CaptureSettingScreen(ThisModuleName, ScreenData(1, 1), ScreenData(1, 2), ScreenData(1, 3), ScreenData(1, 4))
        If CheckBoxHidden.Checked = True Then Me.Show()
        '
        If My.Settings("CaptureButton") = "1" And ComboBoxInterval.SelectedItem <> "" And ComboBoxInterval.SelectedItem <> "Off" Then
            ButtonPrimary.BackColor = Color.LightCyan
            ButtonArray(1).BackColor = Color.LightCyan
        Else
            ButtonPrimary.BackColor = Color.LemonChiffon
            ButtonArray(1).BackColor = Color.LemonChiffon
        End If
        ButtonClose.Select()
        '
ExitProsess:
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン Secondary
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonSecondary_Click(sender As Object, e As EventArgs) Handles ButtonSecondary.Click
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            Call ButtonBackColorSetting(ThisModuleName, "2")
            GoTo ExitProsess
        End If
        '
        PanelLeft.Visible = False
        PanelRight.Visible = False
        '
        ButtonSecondary.BackColor = Color.Cyan
        ButtonArray(2).BackColor = Color.Cyan
        Me.Refresh()
        '
        If CheckBoxHidden.Checked = True Then Me.Hide()
        System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
        Me.Refresh()
        '
        TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
        ' Same sequence as ButtonPrimary_Click, but row 2 of ScreenData supplies the rectangle.
        PictureBox1.Image = CaptureSettingScreen(ThisModuleName, ScreenData(2, 1), ScreenData(2, 2), ScreenData(2, 3), ScreenData(2, 4))
        If CheckBoxHidden.Checked = True Then Me.Show()
        '
        If My.Settings("CaptureButton") = "2" And ComboBoxInterval.SelectedItem <> "" And ComboBoxInterval.SelectedItem <> "Off" Then
            ' LightCyan returns only when "2" is the stored target and an interval other than Off
            ' is selected.
            ButtonSecondary.BackColor = Color.LightCyan
            ButtonArray(2).BackColor = Color.LightCyan
        Else
            ButtonSecondary.BackColor = Color.LemonChiffon
            ButtonArray(2).BackColor = Color.LemonChiffon
        End If
        ButtonClose.Select()
        '
ExitProsess:
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン 3, 4, 5, 6 Click共通ハンドル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub ButtonArrayUpdate_Click(sender As Object, e As EventArgs)
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        For intCtl As Integer = 1 To ButtonArray.Length - 1
            If ButtonArray(intCtl).Equals(sender) Then
                '
                PanelLeft.Visible = False
                PanelRight.Visible = False
                If (ModifierKeys And Keys.Control) = Keys.Control Then
                    Call ButtonBackColorSetting(ThisModuleName, intCtl.ToString)
                    GoTo ExitProsess
                End If
                ButtonArray(ButtonArrayIndex(intCtl)).BackColor = Color.Cyan
                '
                Select Case intCtl
                    Case 1
                        ' Slots 1 and 2 hand over to the Primary and Secondary handlers so their
                        ' paired buttons stay in step. Those handlers check Ctrl again.
                        Call ButtonPrimary.PerformClick()
                        GoTo ExitProsess
                    Case 2
                        Call ButtonSecondary.PerformClick()
                        GoTo ExitProsess
                    Case Else
                        '
                        ButtonArray(intCtl).BackColor = Color.Cyan
                        Me.Refresh()
                        '
                        If CheckBoxHidden.Checked = True Then Me.Hide()
                        System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
                        Me.Refresh()
                        '
                        TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
                        ' Slots 3 to 6 capture ScreenData row intCtl, the monitor with the same
                        ' enumeration number.
                        PictureBox1.Image = CaptureSettingScreen(ThisModuleName, ScreenData(intCtl, 1), ScreenData(intCtl, 2), ScreenData(intCtl, 3), ScreenData(intCtl, 4))
                        If CheckBoxHidden.Checked = True Then Me.Show()
                        '
                        If My.Settings("CaptureButton") = intCtl.ToString And ComboBoxInterval.SelectedItem <> "" And ComboBoxInterval.SelectedItem <> "Off" Then
                            ButtonArray(intCtl).BackColor = Color.LightCyan
                        Else
                            ButtonArray(intCtl).BackColor = Color.LemonChiffon
                        End If
                        ButtonClose.Select()
                        GoTo ExitProsess
                End Select
                '
            End If
        Next
        '
ExitProsess:
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン Active
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonActive_Click(sender As Object, e As EventArgs) Handles ButtonActive.Click
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            ' Ctrl+click makes the active-window capture the interval target without capturing.
            Call ButtonBackColorSetting(ThisModuleName, "Active")
            GoTo ExitProsess
        End If
        '
        PanelLeft.Visible = False
        PanelRight.Visible = False
        '
        ButtonActive.BackColor = Color.Cyan
        ' The Cyan highlight is painted before the optional hide and the wait, as in the monitor
        ' handlers.
        Me.Refresh()
        '
        If CheckBoxHidden.Checked = True Then Me.Hide()
        System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
        Me.Refresh()
        '
        TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
        '
        Try
            '
            If ButtonActive.Text <> "Active" Then
                '
                Dim processList As Process() = Process.GetProcessesByName(ButtonActive.Text)
                ' Only the first process with that name is activated, by its Id. The wait then
                ' repeats so its window can come to the front before the foreground handle is
                ' read. Any exception from the lookup or activation is discarded, and the capture
                ' goes on with whatever window is in front.
                If 0 < processList.Length Then
                    AppActivate(processList(0).Id)
                    System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
                End If
            End If
        Catch ex As Exception

        End Try
        '
        PictureBox1.Image = CaptureActiveWindow()
        If CheckBoxHidden.Checked = True Then Me.Show()
        ' Turning TopMost on and back brings the form in front of the window just captured, then
        ' leaves it pinned only when TopMostFlag is set.
        Me.TopMost = True
        Me.TopMost = TopMostFlag
        '
        If My.Settings("CaptureButton") = "Active" And ComboBoxInterval.SelectedItem <> "" And ComboBoxInterval.SelectedItem <> "Off" Then
            ButtonActive.BackColor = Color.LightCyan
        Else
            ButtonActive.BackColor = Color.LemonChiffon
        End If
        ButtonClose.Select()
        '
ExitProsess:
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン Cutting
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonCutting_Click(sender As Object, e As EventArgs) Handles ButtonCutting.Click
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            Call ButtonBackColorSetting(ThisModuleName, "Cutting")
            GoTo ExitProsess
        End If
        ' A width or height below 1 cannot make a bitmap: the interval stops and nothing is captured.
        If Val(TextBoxCuttingWidth.Text) < 1 Or Val(TextBoxCuttingHeight.Text) < 1 Then
            ' Unchecking Start/Stop disables the timer through its handler before the modal box
            ' opens. Ticks during the box then cannot raise more warnings.
            CheckBoxStartStop.Checked = False
            DialogMessage = "Cutting の Width と Height は 1 以上にしてください。"
            DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
            GoTo ExitProsess
        End If
        '
        PanelLeft.Visible = False
        PanelRight.Visible = False
        '
        ButtonCutting.BackColor = Color.Cyan
        Me.Refresh()
        '
        If CheckBoxHidden.Checked = True Then Me.Hide()
        System.Threading.Thread.Sleep(Val(TextBoxWaitingTime.Text))
        Me.Refresh()
        '
        '   キャプチャー サイズ設定してキャプチャー実行 Cutting画面 CaptureSettingScreen
        '
        TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
        ' Val returns a Double, and passing it to the Integer parameters rounds half to even: a
        ' width of "10.5" gives 10, and "11.5" gives 12.
        PictureBox1.Image = CaptureSettingScreen(ThisModuleName, Val(TextBoxCuttingLeft.Text), Val(TextBoxCuttingTop.Text), Val(TextBoxCuttingWidth.Text), Val(TextBoxCuttingHeight.Text))
        If CheckBoxHidden.Checked = True Then Me.Show()
        '
        If My.Settings("CaptureButton") = "Cutting" And ComboBoxInterval.SelectedItem <> "" And ComboBoxInterval.SelectedItem <> "Off" Then
            ButtonCutting.BackColor = Color.LightCyan
        Else
            ButtonCutting.BackColor = Color.LemonChiffon
        End If
        ButtonClose.Select()
        '
ExitProsess:
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 ラジオボタン
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォーム関連 ラジオボタン Buffer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadioButtonBuffer_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonBuffer.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   バッファーパス名の色をデフォルトに戻す
        '
        LabelPathName.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        ' CheckedChanged also fires for the radio button losing its check, so switching options
        ' runs FormUpdate once for each of the two buttons.
        Call FormUpdate(ThisModuleName)
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ラジオボタン Desktop
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadioButtonDesktop_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonDesktop.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If IO.Directory.Exists(TextBoxPathName.Text) Then
            LabelPathName.ForeColor = Color.Blue
        Else
            LabelPathName.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
        '
        Call FormUpdate(ThisModuleName)
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ラジオボタン Specify
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadioButtonSpecify_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonSpecify.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If IO.Directory.Exists(TextBoxPathName.Text) Then
            LabelPathName.ForeColor = Color.Blue
        Else
            LabelPathName.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
        '
        Call FormUpdate(ThisModuleName)
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 画面更新
    ''' </summary>
    ''' <param name="CallModule"></param>
    Private Sub FormUpdate(ByVal CallModule As String)
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   画像の保存場所とファイル名
        '   ラジオボタンのモードによって操作を禁止する
        '
        TextBoxPathName.Enabled = False
        ' Both boxes are disabled first and re-enabled only for the file-saving options. With no
        ' radio button checked, they stay disabled and keep their text.
        TextBoxFileName.Enabled = False
        '
        Select Case True
            Case RadioButtonBuffer.Checked
                ' Buffer mode clears the path and name, because the clipboard branch of the
                ' capture functions does not read them.
                TextBoxPathName.Text = ""
                TextBoxFileName.Text = ""
                TextBoxPathName.Enabled = False
                TextBoxFileName.Enabled = False
                '
            Case RadioButtonDesktop.Checked
                TextBoxPathName.Enabled = True
                TextBoxFileName.Enabled = True
                ' Desktop mode always points at the current user's desktop folder, with a fresh
                ' name from FuncFileNameGeneration on each call.
                TextBoxPathName.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
                '
            Case RadioButtonSpecify.Checked
                TextBoxPathName.Enabled = True
                TextBoxFileName.Enabled = True
                ' Specify mode uses ImageSavePathName as loaded from the settings in
                ' FormMain_Load.
                TextBoxPathName.Text = ImageSavePathName
                TextBoxFileName.Text = FuncFileNameGeneration(ThisModuleName)
                '
        End Select
        '
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' フォーム関連 ボタン 閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '　　フォームを閉じる
        '
        Me.Close()
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 チェックボックス
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォーム関連 チェックボックス 影を除く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CheckBoxShadowRemove_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShadowRemove.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   影を取り除くのON/OFF
        '
        My.Settings("ShadowRemove") = CheckBoxShadowRemove.Checked
        ' Only the setting is stored here, because CaptureActiveWindow reads the check box itself
        ' at capture time.
        My.Settings.Save()
        ButtonClose.Select()
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 サイズ変更 ReSize
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォーム関連 サイズ変更が完了した後
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FormMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   フォームの位置とサイズを保存する
        '
        If Me.WindowState = FormWindowState.Normal Then
            ' ResizeEnd fires after the user finishes a move as well as a resize, so both position
            ' and size are saved. The Normal check keeps minimized or maximized bounds out of the
            ' values FormMain_Load restores.
            My.Settings(Me.Name & "_Left") = Me.Left
            My.Settings(Me.Name & "_Top") = Me.Top
            My.Settings(Me.Name & "_Width") = Me.Width
            My.Settings(Me.Name & "_Height") = Me.Height
            My.Settings.Save()
        End If
        '
        Call PanelTopLeftKeisan(ThisModuleName)
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 タイマー、インターバル
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォーム関連 タイマー発火
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TimerInterval_Tick(sender As Object, e As EventArgs) Handles TimerInterval.Tick
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   フォーム一時停止中は停止
        '
        If ConstantInterruptFlag = True Then
            '
            '   Interval Countupしてif文で判定
            '  
            IntervalCount += 1
            ' With ConstantInterruptFlag set, each one-second tick counts up and only the tick
            ' that reaches the interval captures. For an interval of "10", ticks 1 to 9 show 9
            ' down to 1, and tick 10 resets the count to 0, captures, and the label shows " 10 "
            ' again. With the flag clear, every tick captures.
            If Val(ComboBoxInterval.Text) <= IntervalCount Then
                IntervalCount = 0
                LabelSec.Text = "0"
            Else
                LabelSec.Text = " " & (Val(ComboBoxInterval.Text) - IntervalCount).ToString & " "
                Exit Sub
            End If
            '
        End If
        '
        '   キャプチャー実行
        '
        Select Case My.Settings("CaptureButton")
            ' Each case paints its target Cyan and sleeps 200 ms so the highlight is seen. It then
            ' clicks the button through its normal handler and restores LightCyan, since that
            ' button is the interval target.
            Case "1"
                ButtonPrimary.BackColor = Color.Cyan
                ButtonArray(1).BackColor = Color.Cyan
                System.Threading.Thread.Sleep(200)
                Call ButtonPrimary.PerformClick()
                ButtonPrimary.BackColor = Color.LightCyan
                ButtonArray(1).BackColor = Color.LightCyan
                '
            Case "2"
                ButtonSecondary.BackColor = Color.Cyan
                ButtonArray(2).BackColor = Color.Cyan
                System.Threading.Thread.Sleep(200)
                Call ButtonSecondary.PerformClick()
                ButtonSecondary.BackColor = Color.LightCyan
                ButtonArray(2).BackColor = Color.LightCyan

                '
            Case "3", "4", "5", "6"
                ' Val turns the stored "3" to "6" into the ButtonArray slot to click.
                Dim intNumber As Integer = Val(My.Settings("CaptureButton"))
                ButtonArray(intNumber).BackColor = Color.Cyan
                System.Threading.Thread.Sleep(200)
                Call ButtonArray(intNumber).PerformClick()
                ButtonArray(intNumber).BackColor = Color.LightCyan
                '
            Case "Active"
                ButtonActive.BackColor = Color.Cyan
                System.Threading.Thread.Sleep(200)
                Call ButtonActive.PerformClick()
                ButtonActive.BackColor = Color.LightCyan
                '
            Case "Cutting"
                ButtonCutting.BackColor = Color.Cyan
                System.Threading.Thread.Sleep(200)
                Call ButtonCutting.PerformClick()
                ButtonCutting.BackColor = Color.LightCyan
                '
            Case "Reset"
                '
            Case Else
                DialogMessage = "設定値 CaptureButton = '" & My.Settings("CaptureButton") & "'" & vbCrLf &
                                vbCrLf &
                                "    が不正です。" & vbCrLf &
                                vbCrLf &
                                "'Primary' に設定してアプリを再起動しまます。"
                LogErrorOut(ThisModuleName, DialogMessage)
                ' The timer stops before the modal box so further ticks cannot raise the same
                ' error while the box is open.
                TimerInterval.Enabled = False
                DialogAnswer = MsgBox(DialogMessage,
                                      vbOKCancel + vbCritical,
                                      DialogTitle)
                ' On OK, CaptureButton is saved as Primary and Application.Restart starts a new
                ' instance. The End after this If then terminates this process whatever the answer was.
                If DialogAnswer = vbOK Then
                    ' OK stores Primary as the target and saves it before restarting. Cancel
                    ' stores nothing.
                    My.Settings("CaptureButton") = "1"
                    My.Settings.Save()
                    Application.Restart()
                End If
                End
                '
        End Select
        '
        If ConstantInterruptFlag = True Then LabelSec.Text = " " & (Val(ComboBoxInterval.Text) - IntervalCount).ToString & " "
        '
    End Sub

    ''' <summary>
    ''' Choosing an interval stops any run: the count resets and Start/Stop is unchecked, and its
    ''' handler disables the timer. Off also disables Start/Stop and clears the target highlight,
    ''' while any other value highlights the stored CaptureButton again.
    ''' </summary>
    Private Sub ComboBoxInterval_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxInterval.SelectedIndexChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   Start/Stopチェックボックスの設定
        '
        ComboBoxInterval.Text = ComboBoxInterval.SelectedItem
        ' The chosen item is copied into Text, which TimerInterval_Tick parses with Val; "Off"
        ' would parse to 0.
        If ComboBoxInterval.SelectedItem = "Off" Then
            CheckBoxStartStop.Enabled = False
            PanelInterval.BackColor = Color.FromKnownColor(KnownColor.Control)
            Call ButtonBackColorSetting(ThisModuleName, "Reset")
        Else
            CheckBoxStartStop.Enabled = True
            PanelInterval.BackColor = Color.LightCyan
            Call ButtonBackColorSetting(ThisModuleName, My.Settings("CaptureButton"))
        End If
        '
        '   Interval カウントを初期化する
        '   Start/Stop チェックボックスを初期化する
        '
        IntervalCount = 0
        CheckBoxStartStop.Checked = False
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' Focusing the combo pauses the timer without unchecking Start/Stop. In this file only
    ''' checking Start/Stop turns the timer on again.
    ''' </summary>
    Private Sub ComboBoxInterval_GotFocus(sender As Object, e As EventArgs) Handles ComboBoxInterval.GotFocus
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   キャプチャー実行一時停止
        '
        TimerInterval.Enabled = False
        '
    End Sub

    ''' <summary>
    ''' Leaving the combo opens FormWait4 and moves focus to the close button.
    ''' </summary>
    Private Sub ComboBoxInterval_Leave(sender As Object, e As EventArgs) Handles ComboBoxInterval.Leave
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   待機時間設定
        '
        FormWait4.Show()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' HiddenFlag is shared state, while the capture handlers here test CheckBoxHidden directly.
    ''' </summary>
    Private Sub CheckBoxHidden_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHidden.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        HiddenFlag = CheckBoxHidden.Checked
        My.Settings("Hidden") = CheckBoxHidden.Checked
        My.Settings.Save()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' When checked, it starts a one-second tick and shows the interval on a red label. When
    ''' unchecked, it stops the timer and shows "Sec".
    ''' </summary>
    Private Sub CheckBoxStartStop_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxStartStop.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If CheckBoxStartStop.Checked = True Then
            '
            TimerInterval.Interval = 1000
            TimerInterval.Enabled = True
            LabelSec.ForeColor = Color.White
            LabelSec.BackColor = Color.Red
            LabelSec.Text = " " & ComboBoxInterval.Text & " "
            '
        Else
            '
            TimerInterval.Enabled = False
            ' The label background stays LightCyan while an interval is selected, matching
            ' PanelInterval, and returns to the control colour when nothing is selected.
            If ComboBoxInterval.SelectedItem = "" Then
                LabelSec.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                LabelSec.BackColor = Color.FromKnownColor(KnownColor.Control)
            Else
                LabelSec.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                LabelSec.BackColor = Color.LightCyan
            End If
            LabelSec.Text = "Sec"
            '
        End If
        '
        Me.Refresh()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' Stores the raw text without checking it. The capture handlers convert it with Val, so text
    ''' that does not start with a number waits 0 ms.
    ''' </summary>
    Private Sub TextBoxWaitingTime_LostFocus(sender As Object, e As EventArgs) Handles TextBoxWaitingTime.LostFocus
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        My.Settings("WaitingTime") = TextBoxWaitingTime.Text
        My.Settings.Save()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' The flag takes effect in ButtonActive_Click, which resets Me.TopMost to it after each
    ''' active-window capture.
    ''' </summary>
    Private Sub CheckBoxTopMost_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTopMost.CheckedChanged
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   フォーム最前面チェックボックス
        '
        TopMostFlag = CheckBoxTopMost.Checked
        My.Settings("TopMost") = TopMostFlag
        My.Settings.Save()
        ButtonClose.Select()
        '
    End Sub

    ''' <summary>
    ''' Resize fires repeatedly while the form is dragged larger or smaller, so the panels follow
    ''' the drag, and ResizeEnd recalculates them once more at the end.
    ''' </summary>
    Private Sub FormMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        '   四隅コントロール
        '
        Call PanelTopLeftKeisan(ThisModuleName)
        '
    End Sub

    ''' <summary>
    ''' Fits the two monitor panels inside PictureBox1 when there are two or more monitors,
    ''' splitting along the arrangement FormMain_Load detected. The "/" results are Double and are
    ''' rounded to Integer on assignment.
    ''' </summary>
    Private Sub PanelTopLeftKeisan(ByVal CallModule As String)
        '
        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        '
        If 2 <= ScreenMax Then
            '
            Select Case DisplayArrangement
                Case "H2"
                    ' For example, a PictureBox1 560 wide and 300 high gives two panels of 250 by
                    ' 260, with the right one at Left 32 + 250 + 20 = 302. Odd widths round half
                    ' to even: 561 gives 250.
                    PanelLeft.Width = (PictureBox1.Width - 60) / 2      ' 左右の端 20 + 40(コントロール幅) = 60
                    PanelRight.Width = PanelLeft.Width
                    PanelLeft.Height = PictureBox1.Height - 40
                    PanelRight.Height = PanelLeft.Height
                    PanelRight.Left = 32 + PanelLeft.Width + 20
                    '
                Case "V2"
                    PanelLeft.Width = PictureBox1.Width - 40            ' 左右の端 20 + 20(コントロール幅) = 40
                    PanelRight.Width = PanelLeft.Width
                    ' For example, a PictureBox1 560 by 300 at Top 20 gives panels of 520 by 120,
                    ' with the lower one at Top 20 + 20 + 120 + 20 = 180.
                    PanelLeft.Height = (PictureBox1.Height - 60) / 2    ' 上下の端 20 + 40(コントロール幅) = 60
                    PanelRight.Height = PanelLeft.Height
                    PanelRight.Top = PictureBox1.Top + 20 + PanelLeft.Height + 20
                    '
                Case Else
                    ' Any value other than H2 or V2 only warns, and because Resize calls this
                    ' method, the warning comes back on each resize.
                    DialogMessage = "ディスプレイの配置" & vbCrLf & vbCrLf &
                                    "    DisplayArrangement = '" & DisplayArrangement & "'" & vbCrLf & vbCrLf &
                                    "        の値が不正です。" & vbCrLf & vbCrLf &
                                    "無視して継続します。"
                    DialogAnswer = MsgBox(DialogMessage,
                                            vbExclamation,
                                            DialogTitle)
                    '
            End Select
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' When opened from here, the setting form hides its export button, and the main form hides
    ''' itself.
    ''' </summary>
    Private Sub ButtonSetting_Click(sender As Object, e As EventArgs) Handles ButtonSetting.Click
        '
        '   設定フォームを表示する
        '
        FormSetting.ButtonExport.Visible = False
        FormSetting.Show()
        Me.Hide()
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 エクスプローラー
    ' -------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' フォーム関連 エクスプローラー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub LabelPathName_Click(sender As Object, e As EventArgs) Handles LabelPathName.Click
        '
        '   パス名が存在するならばエクスプローラーを表示する
        '
        If IO.Directory.Exists(ImageSavePathName) Then
            ' Opens ImageSavePathName, not the text in TextBoxPathName, in Explorer.
            System.Diagnostics.Process.Start("EXPLORER.EXE", ImageSavePathName)
        End If
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 キャプチャー範囲 TextBox Leave
    ' -------------------------------------------------------------------------------------------------

    Private Sub TextBoxCuttingLeft_Leave(sender As Object, e As EventArgs) Handles TextBoxCuttingLeft.Leave
        '
        My.Settings("Cutting_Left") = CInt(Val(TextBoxCuttingLeft.Text))
        ' The value is stored as CInt of Val: "12.5" saves 12, "abc" saves 0, and a number beyond
        ' the Integer range throws OverflowException before Save.
        My.Settings.Save()
        '
    End Sub

    Private Sub TextBoxCuttingTop_Leave(sender As Object, e As EventArgs) Handles TextBoxCuttingTop.Leave
        '
        My.Settings("Cutting_Top") = CInt(Val(TextBoxCuttingTop.Text))
        ' Same conversion as Cutting_Left. Negative values are kept, because the screen rectangle
        ' can start left of or above the primary monitor.
        My.Settings.Save()
        '
    End Sub

    Private Sub TextBoxCuttingWidth_Leave(sender As Object, e As EventArgs) Handles TextBoxCuttingWidth.Leave
        '
        My.Settings("Cutting_Width") = CInt(Val(TextBoxCuttingWidth.Text))
        ' Same conversion. A saved width below 1 is later refused by ButtonCutting_Click before
        ' any capture.
        My.Settings.Save()
        '
    End Sub

    Private Sub TextBoxCuttingHeight_Leave(sender As Object, e As EventArgs) Handles TextBoxCuttingHeight.Leave
        '
        My.Settings("Cutting_Height") = CInt(Val(TextBoxCuttingHeight.Text))
        ' Same conversion. A saved height below 1 is refused by the same check in
        ' ButtonCutting_Click.
        My.Settings.Save()
        '
    End Sub


    ' *************************************************************************************************
    '       フォーム関連 キャプチャー対象となるプロセス
    ' -------------------------------------------------------------------------------------------------

    Private Sub ComboBoxTargetProcess_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTargetProcess.SelectedIndexChanged
        '
        Dim strSlect As String = ComboBoxTargetProcess.SelectedItem
        ' The button caption doubles as the process name for ButtonActive_Click. "Active" keeps
        ' the plain foreground capture, while any other text is looked up with GetProcessesByName
        ' and shown in red.
        ButtonActive.Text = strSlect
        If strSlect = "Active" Then
            ButtonActive.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        Else
            ButtonActive.ForeColor = Color.Red
        End If
        '
        ButtonClose.Select()
        '
    End Sub

End Class
