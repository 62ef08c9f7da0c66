<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonPrimary = New System.Windows.Forms.Button()
        Me.ButtonActive = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelPathName = New System.Windows.Forms.Label()
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.TextBoxPathName = New System.Windows.Forms.TextBox()
        Me.TextBoxFileName = New System.Windows.Forms.TextBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.PictureBoxFormResize = New System.Windows.Forms.PictureBox()
        Me.CheckBoxShadowRemove = New System.Windows.Forms.CheckBox()
        Me.ButtonCutting = New System.Windows.Forms.Button()
        Me.LabelCuttingTop = New System.Windows.Forms.Label()
        Me.LabelCuttingLeft = New System.Windows.Forms.Label()
        Me.LabelCuttingWidth = New System.Windows.Forms.Label()
        Me.LabelCuttingHeight = New System.Windows.Forms.Label()
        Me.ComboBoxInterval = New System.Windows.Forms.ComboBox()
        Me.LabelInterval = New System.Windows.Forms.Label()
        Me.TimerInterval = New System.Windows.Forms.Timer(Me.components)
        Me.LabelSec = New System.Windows.Forms.Label()
        Me.CheckBoxTopMost = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStartStop = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHidden = New System.Windows.Forms.CheckBox()
        Me.LabelWaitingTime = New System.Windows.Forms.Label()
        Me.TextBoxWaitingTime = New System.Windows.Forms.TextBox()
        Me.LabelmSec = New System.Windows.Forms.Label()
        Me.RadioButtonBuffer = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSpecify = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDesktop = New System.Windows.Forms.RadioButton()
        Me.ButtonSecondary = New System.Windows.Forms.Button()
        Me.Button3rd = New System.Windows.Forms.Button()
        Me.Button4th = New System.Windows.Forms.Button()
        Me.Button5th = New System.Windows.Forms.Button()
        Me.Button6th = New System.Windows.Forms.Button()
        Me.LabelLeftNumber = New System.Windows.Forms.Label()
        Me.LabelRightNumber = New System.Windows.Forms.Label()
        Me.LabelLeftPartition = New System.Windows.Forms.Label()
        Me.LabelRightPartition = New System.Windows.Forms.Label()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.LabelHeight2 = New System.Windows.Forms.Label()
        Me.LabelWidth2 = New System.Windows.Forms.Label()
        Me.LabelY2 = New System.Windows.Forms.Label()
        Me.LabelX2 = New System.Windows.Forms.Label()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.LabelHeight1 = New System.Windows.Forms.Label()
        Me.LabelWidth1 = New System.Windows.Forms.Label()
        Me.LabelY1 = New System.Windows.Forms.Label()
        Me.LabelX1 = New System.Windows.Forms.Label()
        Me.Button1st = New System.Windows.Forms.Button()
        Me.Button2nd = New System.Windows.Forms.Button()
        Me.ButtonSetting = New System.Windows.Forms.Button()
        Me.PanelCutting = New System.Windows.Forms.Panel()
        Me.TextBoxCuttingHeight = New System.Windows.Forms.TextBox()
        Me.TextBoxCuttingWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxCuttingTop = New System.Windows.Forms.TextBox()
        Me.TextBoxCuttingLeft = New System.Windows.Forms.TextBox()
        Me.PanelInterval = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelTargetProcess = New System.Windows.Forms.Label()
        Me.ComboBoxTargetProcess = New System.Windows.Forms.ComboBox()
        Me.LabelDebugMode = New System.Windows.Forms.Label()
        Me.ButtonDummy = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxFormResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRight.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.PanelCutting.SuspendLayout()
        Me.PanelInterval.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPrimary
        '
        Me.ButtonPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrimary.BackColor = System.Drawing.Color.LemonChiffon
        Me.ButtonPrimary.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPrimary.Location = New System.Drawing.Point(94, 263)
        Me.ButtonPrimary.Name = "ButtonPrimary"
        Me.ButtonPrimary.Size = New System.Drawing.Size(72, 30)
        Me.ButtonPrimary.TabIndex = 0
        Me.ButtonPrimary.TabStop = False
        Me.ButtonPrimary.Text = "Primary"
        Me.ButtonPrimary.UseVisualStyleBackColor = False
        '
        'ButtonActive
        '
        Me.ButtonActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonActive.BackColor = System.Drawing.Color.LemonChiffon
        Me.ButtonActive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonActive.Location = New System.Drawing.Point(94, 335)
        Me.ButtonActive.Name = "ButtonActive"
        Me.ButtonActive.Size = New System.Drawing.Size(72, 30)
        Me.ButtonActive.TabIndex = 1
        Me.ButtonActive.TabStop = False
        Me.ButtonActive.Text = "Active"
        Me.ButtonActive.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(12, 18)
        Me.PictureBox1.MaximumSize = New System.Drawing.Size(760, 390)
        Me.PictureBox1.MinimumSize = New System.Drawing.Size(540, 240)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(540, 240)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'LabelPathName
        '
        Me.LabelPathName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPathName.AutoSize = True
        Me.LabelPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelPathName.Location = New System.Drawing.Point(278, 272)
        Me.LabelPathName.Name = "LabelPathName"
        Me.LabelPathName.Size = New System.Drawing.Size(59, 12)
        Me.LabelPathName.TabIndex = 3
        Me.LabelPathName.Text = "Path name"
        '
        'LabelFileName
        '
        Me.LabelFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelFileName.Location = New System.Drawing.Point(278, 294)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(59, 12)
        Me.LabelFileName.TabIndex = 4
        Me.LabelFileName.Text = "File name"
        '
        'TextBoxPathName
        '
        Me.TextBoxPathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPathName.Enabled = False
        Me.TextBoxPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxPathName.Location = New System.Drawing.Point(339, 269)
        Me.TextBoxPathName.Name = "TextBoxPathName"
        Me.TextBoxPathName.ReadOnly = True
        Me.TextBoxPathName.Size = New System.Drawing.Size(213, 19)
        Me.TextBoxPathName.TabIndex = 8
        Me.TextBoxPathName.TabStop = False
        '
        'TextBoxFileName
        '
        Me.TextBoxFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFileName.Enabled = False
        Me.TextBoxFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxFileName.Location = New System.Drawing.Point(339, 291)
        Me.TextBoxFileName.Name = "TextBoxFileName"
        Me.TextBoxFileName.ReadOnly = True
        Me.TextBoxFileName.Size = New System.Drawing.Size(213, 19)
        Me.TextBoxFileName.TabIndex = 9
        Me.TextBoxFileName.TabStop = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(12, 371)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(72, 30)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'PictureBoxFormResize
        '
        Me.PictureBoxFormResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxFormResize.Image = CType(resources.GetObject("PictureBoxFormResize.Image"), System.Drawing.Image)
        Me.PictureBoxFormResize.Location = New System.Drawing.Point(550, 403)
        Me.PictureBoxFormResize.Name = "PictureBoxFormResize"
        Me.PictureBoxFormResize.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxFormResize.TabIndex = 11
        Me.PictureBoxFormResize.TabStop = False
        '
        'CheckBoxShadowRemove
        '
        Me.CheckBoxShadowRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxShadowRemove.AutoSize = True
        Me.CheckBoxShadowRemove.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxShadowRemove.Location = New System.Drawing.Point(182, 347)
        Me.CheckBoxShadowRemove.Name = "CheckBoxShadowRemove"
        Me.CheckBoxShadowRemove.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxShadowRemove.TabIndex = 13
        Me.CheckBoxShadowRemove.TabStop = False
        Me.CheckBoxShadowRemove.Text = "Shadow remove"
        Me.CheckBoxShadowRemove.UseVisualStyleBackColor = True
        '
        'ButtonCutting
        '
        Me.ButtonCutting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCutting.BackColor = System.Drawing.Color.LemonChiffon
        Me.ButtonCutting.Location = New System.Drawing.Point(3, 1)
        Me.ButtonCutting.Name = "ButtonCutting"
        Me.ButtonCutting.Size = New System.Drawing.Size(72, 30)
        Me.ButtonCutting.TabIndex = 14
        Me.ButtonCutting.TabStop = False
        Me.ButtonCutting.Text = "Cutting"
        Me.ButtonCutting.UseVisualStyleBackColor = False
        '
        'LabelCuttingTop
        '
        Me.LabelCuttingTop.AutoSize = True
        Me.LabelCuttingTop.Location = New System.Drawing.Point(174, 10)
        Me.LabelCuttingTop.Name = "LabelCuttingTop"
        Me.LabelCuttingTop.Size = New System.Drawing.Size(23, 12)
        Me.LabelCuttingTop.TabIndex = 15
        Me.LabelCuttingTop.Text = "Top"
        '
        'LabelCuttingLeft
        '
        Me.LabelCuttingLeft.AutoSize = True
        Me.LabelCuttingLeft.Location = New System.Drawing.Point(81, 10)
        Me.LabelCuttingLeft.Name = "LabelCuttingLeft"
        Me.LabelCuttingLeft.Size = New System.Drawing.Size(29, 12)
        Me.LabelCuttingLeft.TabIndex = 16
        Me.LabelCuttingLeft.Text = "Left"
        '
        'LabelCuttingWidth
        '
        Me.LabelCuttingWidth.AutoSize = True
        Me.LabelCuttingWidth.Location = New System.Drawing.Point(261, 10)
        Me.LabelCuttingWidth.Name = "LabelCuttingWidth"
        Me.LabelCuttingWidth.Size = New System.Drawing.Size(35, 12)
        Me.LabelCuttingWidth.TabIndex = 17
        Me.LabelCuttingWidth.Text = "Width"
        '
        'LabelCuttingHeight
        '
        Me.LabelCuttingHeight.AutoSize = True
        Me.LabelCuttingHeight.Location = New System.Drawing.Point(359, 10)
        Me.LabelCuttingHeight.Name = "LabelCuttingHeight"
        Me.LabelCuttingHeight.Size = New System.Drawing.Size(41, 12)
        Me.LabelCuttingHeight.TabIndex = 18
        Me.LabelCuttingHeight.Text = "Height"
        '
        'ComboBoxInterval
        '
        Me.ComboBoxInterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxInterval.FormattingEnabled = True
        Me.ComboBoxInterval.Location = New System.Drawing.Point(57, 4)
        Me.ComboBoxInterval.Name = "ComboBoxInterval"
        Me.ComboBoxInterval.Size = New System.Drawing.Size(48, 20)
        Me.ComboBoxInterval.TabIndex = 26
        Me.ComboBoxInterval.Text = "Off"
        '
        'LabelInterval
        '
        Me.LabelInterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelInterval.AutoSize = True
        Me.LabelInterval.Location = New System.Drawing.Point(3, 7)
        Me.LabelInterval.Name = "LabelInterval"
        Me.LabelInterval.Size = New System.Drawing.Size(53, 12)
        Me.LabelInterval.TabIndex = 27
        Me.LabelInterval.Text = "Interval"
        '
        'TimerInterval
        '
        '
        'LabelSec
        '
        Me.LabelSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSec.Location = New System.Drawing.Point(108, 4)
        Me.LabelSec.Name = "LabelSec"
        Me.LabelSec.Size = New System.Drawing.Size(30, 20)
        Me.LabelSec.TabIndex = 28
        Me.LabelSec.Text = "Sec"
        Me.LabelSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxTopMost
        '
        Me.CheckBoxTopMost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxTopMost.AutoSize = True
        Me.CheckBoxTopMost.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxTopMost.Location = New System.Drawing.Point(280, 315)
        Me.CheckBoxTopMost.Name = "CheckBoxTopMost"
        Me.CheckBoxTopMost.Size = New System.Drawing.Size(72, 16)
        Me.CheckBoxTopMost.TabIndex = 29
        Me.CheckBoxTopMost.Text = "Top most"
        Me.CheckBoxTopMost.UseVisualStyleBackColor = True
        '
        'CheckBoxStartStop
        '
        Me.CheckBoxStartStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxStartStop.AutoSize = True
        Me.CheckBoxStartStop.Enabled = False
        Me.CheckBoxStartStop.Location = New System.Drawing.Point(141, 6)
        Me.CheckBoxStartStop.Name = "CheckBoxStartStop"
        Me.CheckBoxStartStop.Size = New System.Drawing.Size(84, 16)
        Me.CheckBoxStartStop.TabIndex = 40
        Me.CheckBoxStartStop.Text = "Start/Stop"
        Me.CheckBoxStartStop.UseVisualStyleBackColor = True
        '
        'CheckBoxHidden
        '
        Me.CheckBoxHidden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxHidden.AutoSize = True
        Me.CheckBoxHidden.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxHidden.Location = New System.Drawing.Point(360, 315)
        Me.CheckBoxHidden.Name = "CheckBoxHidden"
        Me.CheckBoxHidden.Size = New System.Drawing.Size(60, 16)
        Me.CheckBoxHidden.TabIndex = 41
        Me.CheckBoxHidden.Text = "Hidden"
        Me.CheckBoxHidden.UseVisualStyleBackColor = True
        '
        'LabelWaitingTime
        '
        Me.LabelWaitingTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelWaitingTime.AutoSize = True
        Me.LabelWaitingTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWaitingTime.Location = New System.Drawing.Point(430, 317)
        Me.LabelWaitingTime.Name = "LabelWaitingTime"
        Me.LabelWaitingTime.Size = New System.Drawing.Size(47, 12)
        Me.LabelWaitingTime.TabIndex = 46
        Me.LabelWaitingTime.Text = "Waiting"
        '
        'TextBoxWaitingTime
        '
        Me.TextBoxWaitingTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxWaitingTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxWaitingTime.Location = New System.Drawing.Point(477, 315)
        Me.TextBoxWaitingTime.Name = "TextBoxWaitingTime"
        Me.TextBoxWaitingTime.Size = New System.Drawing.Size(37, 19)
        Me.TextBoxWaitingTime.TabIndex = 47
        Me.TextBoxWaitingTime.Text = "100"
        Me.TextBoxWaitingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelmSec
        '
        Me.LabelmSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelmSec.AutoSize = True
        Me.LabelmSec.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelmSec.Location = New System.Drawing.Point(520, 319)
        Me.LabelmSec.Name = "LabelmSec"
        Me.LabelmSec.Size = New System.Drawing.Size(29, 12)
        Me.LabelmSec.TabIndex = 48
        Me.LabelmSec.Text = "mSec"
        '
        'RadioButtonBuffer
        '
        Me.RadioButtonBuffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonBuffer.AutoSize = True
        Me.RadioButtonBuffer.Location = New System.Drawing.Point(18, 16)
        Me.RadioButtonBuffer.Name = "RadioButtonBuffer"
        Me.RadioButtonBuffer.Size = New System.Drawing.Size(59, 16)
        Me.RadioButtonBuffer.TabIndex = 7
        Me.RadioButtonBuffer.Text = "Buffer"
        Me.RadioButtonBuffer.UseVisualStyleBackColor = True
        '
        'RadioButtonSpecify
        '
        Me.RadioButtonSpecify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonSpecify.AutoSize = True
        Me.RadioButtonSpecify.Location = New System.Drawing.Point(18, 54)
        Me.RadioButtonSpecify.Name = "RadioButtonSpecify"
        Me.RadioButtonSpecify.Size = New System.Drawing.Size(65, 16)
        Me.RadioButtonSpecify.TabIndex = 6
        Me.RadioButtonSpecify.Text = "Specify"
        Me.RadioButtonSpecify.UseVisualStyleBackColor = True
        '
        'RadioButtonDesktop
        '
        Me.RadioButtonDesktop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonDesktop.AutoSize = True
        Me.RadioButtonDesktop.Checked = True
        Me.RadioButtonDesktop.Location = New System.Drawing.Point(18, 36)
        Me.RadioButtonDesktop.Name = "RadioButtonDesktop"
        Me.RadioButtonDesktop.Size = New System.Drawing.Size(65, 16)
        Me.RadioButtonDesktop.TabIndex = 5
        Me.RadioButtonDesktop.TabStop = True
        Me.RadioButtonDesktop.Text = "Desktop"
        Me.RadioButtonDesktop.UseVisualStyleBackColor = True
        '
        'ButtonSecondary
        '
        Me.ButtonSecondary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSecondary.Enabled = False
        Me.ButtonSecondary.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSecondary.Location = New System.Drawing.Point(94, 299)
        Me.ButtonSecondary.Name = "ButtonSecondary"
        Me.ButtonSecondary.Size = New System.Drawing.Size(72, 30)
        Me.ButtonSecondary.TabIndex = 50
        Me.ButtonSecondary.TabStop = False
        Me.ButtonSecondary.Text = "Secondary"
        Me.ButtonSecondary.UseVisualStyleBackColor = False
        '
        'Button3rd
        '
        Me.Button3rd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3rd.BackColor = System.Drawing.SystemColors.Control
        Me.Button3rd.Enabled = False
        Me.Button3rd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3rd.Location = New System.Drawing.Point(12, 299)
        Me.Button3rd.Name = "Button3rd"
        Me.Button3rd.Size = New System.Drawing.Size(17, 30)
        Me.Button3rd.TabIndex = 51
        Me.Button3rd.TabStop = False
        Me.Button3rd.Text = "3"
        Me.Button3rd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3rd.UseVisualStyleBackColor = False
        '
        'Button4th
        '
        Me.Button4th.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4th.BackColor = System.Drawing.SystemColors.Control
        Me.Button4th.Enabled = False
        Me.Button4th.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4th.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4th.Location = New System.Drawing.Point(30, 299)
        Me.Button4th.Name = "Button4th"
        Me.Button4th.Size = New System.Drawing.Size(17, 30)
        Me.Button4th.TabIndex = 52
        Me.Button4th.TabStop = False
        Me.Button4th.Text = "4"
        Me.Button4th.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4th.UseVisualStyleBackColor = False
        '
        'Button5th
        '
        Me.Button5th.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5th.BackColor = System.Drawing.SystemColors.Control
        Me.Button5th.Enabled = False
        Me.Button5th.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5th.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5th.Location = New System.Drawing.Point(48, 299)
        Me.Button5th.Name = "Button5th"
        Me.Button5th.Size = New System.Drawing.Size(17, 30)
        Me.Button5th.TabIndex = 53
        Me.Button5th.TabStop = False
        Me.Button5th.Text = "5"
        Me.Button5th.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5th.UseVisualStyleBackColor = False
        '
        'Button6th
        '
        Me.Button6th.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6th.BackColor = System.Drawing.SystemColors.Control
        Me.Button6th.Enabled = False
        Me.Button6th.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6th.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6th.Location = New System.Drawing.Point(66, 299)
        Me.Button6th.Name = "Button6th"
        Me.Button6th.Size = New System.Drawing.Size(17, 30)
        Me.Button6th.TabIndex = 54
        Me.Button6th.TabStop = False
        Me.Button6th.Text = "6"
        Me.Button6th.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6th.UseVisualStyleBackColor = False
        '
        'LabelLeftNumber
        '
        Me.LabelLeftNumber.AutoSize = True
        Me.LabelLeftNumber.Font = New System.Drawing.Font("MS UI Gothic", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLeftNumber.Location = New System.Drawing.Point(40, 30)
        Me.LabelLeftNumber.Name = "LabelLeftNumber"
        Me.LabelLeftNumber.Size = New System.Drawing.Size(108, 97)
        Me.LabelLeftNumber.TabIndex = 55
        Me.LabelLeftNumber.Text = "１"
        '
        'LabelRightNumber
        '
        Me.LabelRightNumber.AutoSize = True
        Me.LabelRightNumber.Font = New System.Drawing.Font("MS UI Gothic", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRightNumber.Location = New System.Drawing.Point(35, 30)
        Me.LabelRightNumber.Name = "LabelRightNumber"
        Me.LabelRightNumber.Size = New System.Drawing.Size(108, 97)
        Me.LabelRightNumber.TabIndex = 56
        Me.LabelRightNumber.Text = "２"
        '
        'LabelLeftPartition
        '
        Me.LabelLeftPartition.AutoSize = True
        Me.LabelLeftPartition.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLeftPartition.Location = New System.Drawing.Point(54, 130)
        Me.LabelLeftPartition.Name = "LabelLeftPartition"
        Me.LabelLeftPartition.Size = New System.Drawing.Size(94, 24)
        Me.LabelLeftPartition.TabIndex = 57
        Me.LabelLeftPartition.Text = "Primary"
        '
        'LabelRightPartition
        '
        Me.LabelRightPartition.AutoSize = True
        Me.LabelRightPartition.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRightPartition.Location = New System.Drawing.Point(48, 130)
        Me.LabelRightPartition.Name = "LabelRightPartition"
        Me.LabelRightPartition.Size = New System.Drawing.Size(118, 24)
        Me.LabelRightPartition.TabIndex = 58
        Me.LabelRightPartition.Text = "Secondary"
        '
        'PanelRight
        '
        Me.PanelRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRight.Controls.Add(Me.LabelHeight2)
        Me.PanelRight.Controls.Add(Me.LabelWidth2)
        Me.PanelRight.Controls.Add(Me.LabelY2)
        Me.PanelRight.Controls.Add(Me.LabelX2)
        Me.PanelRight.Controls.Add(Me.LabelRightNumber)
        Me.PanelRight.Controls.Add(Me.LabelRightPartition)
        Me.PanelRight.Location = New System.Drawing.Point(290, 38)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(240, 200)
        Me.PanelRight.TabIndex = 59
        Me.PanelRight.Visible = False
        '
        'LabelHeight2
        '
        Me.LabelHeight2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelHeight2.AutoSize = True
        Me.LabelHeight2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelHeight2.Location = New System.Drawing.Point(140, 180)
        Me.LabelHeight2.Name = "LabelHeight2"
        Me.LabelHeight2.Size = New System.Drawing.Size(53, 12)
        Me.LabelHeight2.TabIndex = 64
        Me.LabelHeight2.Text = "Height ="
        '
        'LabelWidth2
        '
        Me.LabelWidth2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelWidth2.AutoSize = True
        Me.LabelWidth2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWidth2.Location = New System.Drawing.Point(140, 164)
        Me.LabelWidth2.Name = "LabelWidth2"
        Me.LabelWidth2.Size = New System.Drawing.Size(53, 12)
        Me.LabelWidth2.TabIndex = 62
        Me.LabelWidth2.Text = "Width  ="
        '
        'LabelY2
        '
        Me.LabelY2.AutoSize = True
        Me.LabelY2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelY2.Location = New System.Drawing.Point(12, 10)
        Me.LabelY2.Name = "LabelY2"
        Me.LabelY2.Size = New System.Drawing.Size(23, 12)
        Me.LabelY2.TabIndex = 63
        Me.LabelY2.Text = "Y ="
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(12, 26)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(23, 12)
        Me.LabelX2.TabIndex = 61
        Me.LabelX2.Text = "X ="
        '
        'PanelLeft
        '
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeft.Controls.Add(Me.LabelHeight1)
        Me.PanelLeft.Controls.Add(Me.LabelWidth1)
        Me.PanelLeft.Controls.Add(Me.LabelY1)
        Me.PanelLeft.Controls.Add(Me.LabelX1)
        Me.PanelLeft.Controls.Add(Me.LabelLeftPartition)
        Me.PanelLeft.Controls.Add(Me.LabelLeftNumber)
        Me.PanelLeft.Location = New System.Drawing.Point(32, 38)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(240, 200)
        Me.PanelLeft.TabIndex = 60
        Me.PanelLeft.Visible = False
        '
        'LabelHeight1
        '
        Me.LabelHeight1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelHeight1.AutoSize = True
        Me.LabelHeight1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelHeight1.Location = New System.Drawing.Point(140, 180)
        Me.LabelHeight1.Name = "LabelHeight1"
        Me.LabelHeight1.Size = New System.Drawing.Size(83, 12)
        Me.LabelHeight1.TabIndex = 60
        Me.LabelHeight1.Text = "Height = 1080"
        '
        'LabelWidth1
        '
        Me.LabelWidth1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelWidth1.AutoSize = True
        Me.LabelWidth1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWidth1.Location = New System.Drawing.Point(140, 164)
        Me.LabelWidth1.Name = "LabelWidth1"
        Me.LabelWidth1.Size = New System.Drawing.Size(83, 12)
        Me.LabelWidth1.TabIndex = 59
        Me.LabelWidth1.Text = "Width  = 1920"
        '
        'LabelY1
        '
        Me.LabelY1.AutoSize = True
        Me.LabelY1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelY1.Location = New System.Drawing.Point(12, 10)
        Me.LabelY1.Name = "LabelY1"
        Me.LabelY1.Size = New System.Drawing.Size(35, 12)
        Me.LabelY1.TabIndex = 59
        Me.LabelY1.Text = "Y = 0"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(12, 26)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(35, 12)
        Me.LabelX1.TabIndex = 58
        Me.LabelX1.Text = "X = 0"
        '
        'Button1st
        '
        Me.Button1st.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1st.BackColor = System.Drawing.Color.LemonChiffon
        Me.Button1st.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1st.Location = New System.Drawing.Point(12, 264)
        Me.Button1st.Name = "Button1st"
        Me.Button1st.Size = New System.Drawing.Size(32, 30)
        Me.Button1st.TabIndex = 61
        Me.Button1st.Text = "１"
        Me.Button1st.UseVisualStyleBackColor = False
        '
        'Button2nd
        '
        Me.Button2nd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2nd.BackColor = System.Drawing.SystemColors.Control
        Me.Button2nd.Enabled = False
        Me.Button2nd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2nd.Location = New System.Drawing.Point(52, 264)
        Me.Button2nd.Name = "Button2nd"
        Me.Button2nd.Size = New System.Drawing.Size(32, 30)
        Me.Button2nd.TabIndex = 62
        Me.Button2nd.Text = "２"
        Me.Button2nd.UseVisualStyleBackColor = False
        '
        'ButtonSetting
        '
        Me.ButtonSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSetting.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetting.Location = New System.Drawing.Point(12, 335)
        Me.ButtonSetting.Name = "ButtonSetting"
        Me.ButtonSetting.Size = New System.Drawing.Size(72, 30)
        Me.ButtonSetting.TabIndex = 63
        Me.ButtonSetting.TabStop = False
        Me.ButtonSetting.Text = "Setting"
        Me.ButtonSetting.UseVisualStyleBackColor = True
        '
        'PanelCutting
        '
        Me.PanelCutting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelCutting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCutting.Controls.Add(Me.TextBoxCuttingHeight)
        Me.PanelCutting.Controls.Add(Me.TextBoxCuttingWidth)
        Me.PanelCutting.Controls.Add(Me.TextBoxCuttingTop)
        Me.PanelCutting.Controls.Add(Me.TextBoxCuttingLeft)
        Me.PanelCutting.Controls.Add(Me.ButtonCutting)
        Me.PanelCutting.Controls.Add(Me.LabelCuttingLeft)
        Me.PanelCutting.Controls.Add(Me.LabelCuttingTop)
        Me.PanelCutting.Controls.Add(Me.LabelCuttingWidth)
        Me.PanelCutting.Controls.Add(Me.LabelCuttingHeight)
        Me.PanelCutting.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PanelCutting.Location = New System.Drawing.Point(90, 371)
        Me.PanelCutting.Name = "PanelCutting"
        Me.PanelCutting.Size = New System.Drawing.Size(461, 34)
        Me.PanelCutting.TabIndex = 64
        '
        'TextBoxCuttingHeight
        '
        Me.TextBoxCuttingHeight.Location = New System.Drawing.Point(403, 7)
        Me.TextBoxCuttingHeight.Name = "TextBoxCuttingHeight"
        Me.TextBoxCuttingHeight.Size = New System.Drawing.Size(48, 19)
        Me.TextBoxCuttingHeight.TabIndex = 22
        Me.TextBoxCuttingHeight.Text = "1080"
        Me.TextBoxCuttingHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCuttingWidth
        '
        Me.TextBoxCuttingWidth.Location = New System.Drawing.Point(299, 7)
        Me.TextBoxCuttingWidth.Name = "TextBoxCuttingWidth"
        Me.TextBoxCuttingWidth.Size = New System.Drawing.Size(48, 19)
        Me.TextBoxCuttingWidth.TabIndex = 21
        Me.TextBoxCuttingWidth.Text = "3840"
        Me.TextBoxCuttingWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCuttingTop
        '
        Me.TextBoxCuttingTop.Location = New System.Drawing.Point(199, 7)
        Me.TextBoxCuttingTop.Name = "TextBoxCuttingTop"
        Me.TextBoxCuttingTop.Size = New System.Drawing.Size(48, 19)
        Me.TextBoxCuttingTop.TabIndex = 20
        Me.TextBoxCuttingTop.Text = "0"
        Me.TextBoxCuttingTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCuttingLeft
        '
        Me.TextBoxCuttingLeft.Location = New System.Drawing.Point(113, 7)
        Me.TextBoxCuttingLeft.Name = "TextBoxCuttingLeft"
        Me.TextBoxCuttingLeft.Size = New System.Drawing.Size(48, 19)
        Me.TextBoxCuttingLeft.TabIndex = 19
        Me.TextBoxCuttingLeft.Text = "-1920"
        Me.TextBoxCuttingLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelInterval
        '
        Me.PanelInterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelInterval.BackColor = System.Drawing.SystemColors.Control
        Me.PanelInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInterval.Controls.Add(Me.LabelInterval)
        Me.PanelInterval.Controls.Add(Me.LabelSec)
        Me.PanelInterval.Controls.Add(Me.ComboBoxInterval)
        Me.PanelInterval.Controls.Add(Me.CheckBoxStartStop)
        Me.PanelInterval.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PanelInterval.Location = New System.Drawing.Point(322, 337)
        Me.PanelInterval.Name = "PanelInterval"
        Me.PanelInterval.Size = New System.Drawing.Size(229, 30)
        Me.PanelInterval.TabIndex = 65
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RadioButtonDesktop)
        Me.GroupBox1.Controls.Add(Me.RadioButtonSpecify)
        Me.GroupBox1.Controls.Add(Me.RadioButtonBuffer)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(182, 263)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(90, 76)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Capture"
        '
        'LabelTargetProcess
        '
        Me.LabelTargetProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelTargetProcess.AutoSize = True
        Me.LabelTargetProcess.Location = New System.Drawing.Point(568, 322)
        Me.LabelTargetProcess.Name = "LabelTargetProcess"
        Me.LabelTargetProcess.Size = New System.Drawing.Size(79, 12)
        Me.LabelTargetProcess.TabIndex = 68
        Me.LabelTargetProcess.Text = "TargetProcess"
        '
        'ComboBoxTargetProcess
        '
        Me.ComboBoxTargetProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTargetProcess.FormattingEnabled = True
        Me.ComboBoxTargetProcess.Location = New System.Drawing.Point(567, 337)
        Me.ComboBoxTargetProcess.Name = "ComboBoxTargetProcess"
        Me.ComboBoxTargetProcess.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxTargetProcess.TabIndex = 67
        '
        'LabelDebugMode
        '
        Me.LabelDebugMode.AutoSize = True
        Me.LabelDebugMode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugMode.ForeColor = System.Drawing.Color.Red
        Me.LabelDebugMode.Location = New System.Drawing.Point(12, 3)
        Me.LabelDebugMode.Name = "LabelDebugMode"
        Me.LabelDebugMode.Size = New System.Drawing.Size(78, 12)
        Me.LabelDebugMode.TabIndex = 69
        Me.LabelDebugMode.Text = "Debug mode"
        Me.LabelDebugMode.Visible = False
        '
        'ButtonDummy
        '
        Me.ButtonDummy.Location = New System.Drawing.Point(305, -2)
        Me.ButtonDummy.Name = "ButtonDummy"
        Me.ButtonDummy.Size = New System.Drawing.Size(96, 23)
        Me.ButtonDummy.TabIndex = 70
        Me.ButtonDummy.Text = "ButtonDummy"
        Me.ButtonDummy.UseVisualStyleBackColor = True
        Me.ButtonDummy.Visible = False
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(564, 417)
        Me.Controls.Add(Me.ButtonDummy)
        Me.Controls.Add(Me.LabelDebugMode)
        Me.Controls.Add(Me.LabelTargetProcess)
        Me.Controls.Add(Me.ComboBoxTargetProcess)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PanelInterval)
        Me.Controls.Add(Me.PanelCutting)
        Me.Controls.Add(Me.ButtonSetting)
        Me.Controls.Add(Me.Button2nd)
        Me.Controls.Add(Me.Button1st)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.Button6th)
        Me.Controls.Add(Me.Button5th)
        Me.Controls.Add(Me.Button4th)
        Me.Controls.Add(Me.Button3rd)
        Me.Controls.Add(Me.ButtonSecondary)
        Me.Controls.Add(Me.LabelmSec)
        Me.Controls.Add(Me.TextBoxWaitingTime)
        Me.Controls.Add(Me.LabelWaitingTime)
        Me.Controls.Add(Me.CheckBoxHidden)
        Me.Controls.Add(Me.CheckBoxTopMost)
        Me.Controls.Add(Me.CheckBoxShadowRemove)
        Me.Controls.Add(Me.PictureBoxFormResize)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.TextBoxFileName)
        Me.Controls.Add(Me.TextBoxPathName)
        Me.Controls.Add(Me.LabelFileName)
        Me.Controls.Add(Me.LabelPathName)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonActive)
        Me.Controls.Add(Me.ButtonPrimary)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(580, 456)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "VelteRio  Ver x.xx"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxFormResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRight.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        Me.PanelCutting.ResumeLayout(False)
        Me.PanelCutting.PerformLayout()
        Me.PanelInterval.ResumeLayout(False)
        Me.PanelInterval.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonPrimary As System.Windows.Forms.Button
    Friend WithEvents ButtonActive As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPathName As System.Windows.Forms.Label
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents TextBoxPathName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFileName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents PictureBoxFormResize As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxShadowRemove As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCutting As System.Windows.Forms.Button
    Friend WithEvents LabelCuttingTop As System.Windows.Forms.Label
    Friend WithEvents LabelCuttingLeft As System.Windows.Forms.Label
    Friend WithEvents LabelCuttingWidth As System.Windows.Forms.Label
    Friend WithEvents LabelCuttingHeight As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInterval As System.Windows.Forms.ComboBox
    Friend WithEvents LabelInterval As System.Windows.Forms.Label
    Friend WithEvents TimerInterval As System.Windows.Forms.Timer
    Friend WithEvents LabelSec As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxStartStop As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHidden As System.Windows.Forms.CheckBox
    Friend WithEvents LabelWaitingTime As System.Windows.Forms.Label
    Friend WithEvents TextBoxWaitingTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelmSec As System.Windows.Forms.Label
    Friend WithEvents RadioButtonBuffer As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSpecify As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDesktop As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSecondary As System.Windows.Forms.Button
    Friend WithEvents Button3rd As System.Windows.Forms.Button
    Friend WithEvents Button4th As System.Windows.Forms.Button
    Friend WithEvents Button5th As System.Windows.Forms.Button
    Friend WithEvents Button6th As System.Windows.Forms.Button
    Friend WithEvents LabelLeftNumber As System.Windows.Forms.Label
    Friend WithEvents LabelRightNumber As System.Windows.Forms.Label
    Friend WithEvents LabelLeftPartition As System.Windows.Forms.Label
    Friend WithEvents LabelRightPartition As System.Windows.Forms.Label
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Button1st As System.Windows.Forms.Button
    Friend WithEvents Button2nd As System.Windows.Forms.Button
    Friend WithEvents ButtonSetting As System.Windows.Forms.Button
    Friend WithEvents PanelCutting As System.Windows.Forms.Panel
    Friend WithEvents PanelInterval As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxCuttingHeight As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCuttingWidth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCuttingTop As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCuttingLeft As System.Windows.Forms.TextBox
    Friend WithEvents LabelTargetProcess As System.Windows.Forms.Label
    Friend WithEvents LabelHeight1 As System.Windows.Forms.Label
    Friend WithEvents LabelWidth1 As System.Windows.Forms.Label
    Friend WithEvents LabelY1 As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As System.Windows.Forms.Label
    Friend WithEvents LabelHeight2 As System.Windows.Forms.Label
    Friend WithEvents LabelWidth2 As System.Windows.Forms.Label
    Friend WithEvents LabelY2 As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTargetProcess As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDebugMode As Label
    Friend WithEvents ButtonDummy As Button
End Class
