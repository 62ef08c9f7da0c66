<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWait4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWait4))
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        Me.LabelRemainingTime = New System.Windows.Forms.Label()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.Timer1Sec = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Enabled = false
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"),System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(232, 122)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 34
        Me.PictureBoxSizeChange.TabStop = false
        '
        'LabelRemainingTime
        '
        Me.LabelRemainingTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRemainingTime.AutoSize = true
        Me.LabelRemainingTime.Location = New System.Drawing.Point(170, 79)
        Me.LabelRemainingTime.Name = "LabelRemainingTime"
        Me.LabelRemainingTime.Size = New System.Drawing.Size(43, 12)
        Me.LabelRemainingTime.TabIndex = 40
        Me.LabelRemainingTime.Text = "Remain"
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEnd.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.ButtonEnd.Location = New System.Drawing.Point(172, 94)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(60, 30)
        Me.ButtonEnd.TabIndex = 42
        Me.ButtonEnd.Text = "閉じる"
        Me.ButtonEnd.UseVisualStyleBackColor = false
        '
        'Timer1Sec
        '
        Me.Timer1Sec.Interval = 200
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Ctrl キーを押しながら"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(42, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 12)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "キャプチャ ボタンをクリック"
        '
        'FormWait4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 136)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.LabelRemainingTime)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.MaximizeBox = false
        Me.MaximumSize = New System.Drawing.Size(260, 175)
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(260, 175)
        Me.Name = "FormWait4"
        Me.Text = "FormWait"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents PictureBoxSizeChange As System.Windows.Forms.PictureBox
    Friend WithEvents LabelRemainingTime As System.Windows.Forms.Label
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents Timer1Sec As System.Windows.Forms.Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
