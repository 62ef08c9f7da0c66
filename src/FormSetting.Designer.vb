<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetting))
        Me.ButtonReturn = New System.Windows.Forms.Button()
        Me.PropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonReStart = New System.Windows.Forms.Button()
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        Me.ButtonInport = New System.Windows.Forms.Button()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.Timer1Sec = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonUserConfigFolder = New System.Windows.Forms.Button()
        Me.ButtonFolder = New System.Windows.Forms.Button()
        Me.ButtonViewer = New System.Windows.Forms.Button()
        Me.LabelInportData = New System.Windows.Forms.Label()
        Me.ButtonGuide = New System.Windows.Forms.Button()
        Me.ButtonAdmin = New System.Windows.Forms.Button()
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonReturn
        '
        Me.ButtonReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReturn.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonReturn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonReturn.Location = New System.Drawing.Point(398, 471)
        Me.ButtonReturn.Name = "ButtonReturn"
        Me.ButtonReturn.Size = New System.Drawing.Size(60, 30)
        Me.ButtonReturn.TabIndex = 2
        Me.ButtonReturn.Text = "Return"
        Me.ButtonReturn.UseVisualStyleBackColor = False
        '
        'PropertyGrid
        '
        Me.PropertyGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropertyGrid.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PropertyGrid.LineColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PropertyGrid.Location = New System.Drawing.Point(12, 12)
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.Size = New System.Drawing.Size(512, 453)
        Me.PropertyGrid.TabIndex = 3
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.Location = New System.Drawing.Point(332, 471)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(60, 30)
        Me.ButtonSave.TabIndex = 4
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'ButtonReStart
        '
        Me.ButtonReStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReStart.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonReStart.Location = New System.Drawing.Point(464, 471)
        Me.ButtonReStart.Name = "ButtonReStart"
        Me.ButtonReStart.Size = New System.Drawing.Size(60, 30)
        Me.ButtonReStart.TabIndex = 5
        Me.ButtonReStart.Text = "End"
        Me.ButtonReStart.UseVisualStyleBackColor = True
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(520, 497)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 30
        Me.PictureBoxSizeChange.TabStop = False
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEdit.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonEdit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonEdit.Location = New System.Drawing.Point(78, 471)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(60, 30)
        Me.ButtonEdit.TabIndex = 37
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.UseVisualStyleBackColor = False
        Me.ButtonEdit.Visible = False
        '
        'ButtonInport
        '
        Me.ButtonInport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonInport.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonInport.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonInport.Location = New System.Drawing.Point(144, 471)
        Me.ButtonInport.Name = "ButtonInport"
        Me.ButtonInport.Size = New System.Drawing.Size(60, 30)
        Me.ButtonInport.TabIndex = 36
        Me.ButtonInport.Text = "Inport"
        Me.ButtonInport.UseVisualStyleBackColor = False
        Me.ButtonInport.Visible = False
        '
        'ButtonExport
        '
        Me.ButtonExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonExport.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonExport.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExport.Location = New System.Drawing.Point(12, 471)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(60, 30)
        Me.ButtonExport.TabIndex = 35
        Me.ButtonExport.Text = "Export"
        Me.ButtonExport.UseVisualStyleBackColor = False
        Me.ButtonExport.Visible = False
        '
        'Timer1Sec
        '
        '
        'ButtonUserConfigFolder
        '
        Me.ButtonUserConfigFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUserConfigFolder.Location = New System.Drawing.Point(348, 12)
        Me.ButtonUserConfigFolder.Name = "ButtonUserConfigFolder"
        Me.ButtonUserConfigFolder.Size = New System.Drawing.Size(123, 20)
        Me.ButtonUserConfigFolder.TabIndex = 41
        Me.ButtonUserConfigFolder.Text = "User.Config.Folder"
        Me.ButtonUserConfigFolder.UseVisualStyleBackColor = True
        Me.ButtonUserConfigFolder.Visible = False
        '
        'ButtonFolder
        '
        Me.ButtonFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFolder.Location = New System.Drawing.Point(477, 12)
        Me.ButtonFolder.Name = "ButtonFolder"
        Me.ButtonFolder.Size = New System.Drawing.Size(20, 20)
        Me.ButtonFolder.TabIndex = 42
        Me.ButtonFolder.Text = "F"
        Me.ButtonFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonFolder.UseVisualStyleBackColor = True
        Me.ButtonFolder.Visible = False
        '
        'ButtonViewer
        '
        Me.ButtonViewer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonViewer.Location = New System.Drawing.Point(503, 12)
        Me.ButtonViewer.Name = "ButtonViewer"
        Me.ButtonViewer.Size = New System.Drawing.Size(20, 20)
        Me.ButtonViewer.TabIndex = 43
        Me.ButtonViewer.Text = "V"
        Me.ButtonViewer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonViewer.UseVisualStyleBackColor = True
        Me.ButtonViewer.Visible = False
        '
        'LabelInportData
        '
        Me.LabelInportData.AutoSize = True
        Me.LabelInportData.Location = New System.Drawing.Point(101, 20)
        Me.LabelInportData.Name = "LabelInportData"
        Me.LabelInportData.Size = New System.Drawing.Size(167, 12)
        Me.LabelInportData.TabIndex = 44
        Me.LabelInportData.Text = "InportData Count Name Value"
        Me.LabelInportData.Visible = False
        '
        'ButtonGuide
        '
        Me.ButtonGuide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGuide.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonGuide.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonGuide.Location = New System.Drawing.Point(266, 471)
        Me.ButtonGuide.Name = "ButtonGuide"
        Me.ButtonGuide.Size = New System.Drawing.Size(60, 30)
        Me.ButtonGuide.TabIndex = 46
        Me.ButtonGuide.Text = "Guide"
        Me.ButtonGuide.UseVisualStyleBackColor = False
        '
        'ButtonAdmin
        '
        Me.ButtonAdmin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdmin.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAdmin.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAdmin.Location = New System.Drawing.Point(200, 471)
        Me.ButtonAdmin.Name = "ButtonAdmin"
        Me.ButtonAdmin.Size = New System.Drawing.Size(60, 30)
        Me.ButtonAdmin.TabIndex = 45
        Me.ButtonAdmin.Text = "Admin"
        Me.ButtonAdmin.UseVisualStyleBackColor = False
        '
        'FormSetting
        '
        Me.AcceptButton = Me.ButtonReturn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonReturn
        Me.ClientSize = New System.Drawing.Size(534, 511)
        Me.Controls.Add(Me.ButtonGuide)
        Me.Controls.Add(Me.ButtonAdmin)
        Me.Controls.Add(Me.LabelInportData)
        Me.Controls.Add(Me.ButtonUserConfigFolder)
        Me.Controls.Add(Me.ButtonFolder)
        Me.Controls.Add(Me.ButtonViewer)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonInport)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.ButtonReStart)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.PropertyGrid)
        Me.Controls.Add(Me.ButtonReturn)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(550, 650)
        Me.MinimumSize = New System.Drawing.Size(430, 550)
        Me.Name = "FormSetting"
        Me.Text = "[ Setting 0.72 ]"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonReturn As Button
    Friend WithEvents PropertyGrid As PropertyGrid
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonReStart As Button
    Friend WithEvents PictureBoxSizeChange As PictureBox
    Friend WithEvents ButtonEdit As Button
    Friend WithEvents ButtonInport As Button
    Friend WithEvents ButtonExport As Button
    Friend WithEvents Timer1Sec As Timer
    Friend WithEvents ButtonUserConfigFolder As Button
    Friend WithEvents ButtonFolder As Button
    Friend WithEvents ButtonViewer As Button
    Friend WithEvents LabelInportData As Label
    Friend WithEvents ButtonGuide As Button
    Friend WithEvents ButtonAdmin As Button
End Class
