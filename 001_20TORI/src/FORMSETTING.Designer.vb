Partial Class FormSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSetting))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelSign = New System.Windows.Forms.Label()
        Me.ButtonDown = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SetNum1 = New System.Windows.Forms.NumericUpDown()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LblSign = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SetNum1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 416)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 32)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "設定"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelSign, Me.ButtonDown, Me.Label3, Me.SetNum1, Me.PB1, Me.ButtonUp})
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 128)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        '
        'LabelSign
        '
        Me.LabelSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSign.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSign.ForeColor = System.Drawing.Color.White
        Me.LabelSign.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSign.Location = New System.Drawing.Point(96, 16)
        Me.LabelSign.Name = "LabelSign"
        Me.LabelSign.Size = New System.Drawing.Size(176, 50)
        Me.LabelSign.TabIndex = 26
        Me.LabelSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonDown
        '
        Me.ButtonDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonDown.Enabled = False
        Me.ButtonDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDown.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDown.Location = New System.Drawing.Point(280, 80)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(32, 40)
        Me.ButtonDown.TabIndex = 15
        Me.ButtonDown.Text = "↓"
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(224, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 40)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "枚"
        '
        'SetNum1
        '
        Me.SetNum1.BackColor = System.Drawing.SystemColors.Window
        Me.SetNum1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SetNum1.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SetNum1.Location = New System.Drawing.Point(112, 72)
        Me.SetNum1.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.SetNum1.Name = "SetNum1"
        Me.SetNum1.ReadOnly = True
        Me.SetNum1.Size = New System.Drawing.Size(112, 44)
        Me.SetNum1.TabIndex = 13
        Me.SetNum1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SetNum1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'PB1
        '
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB1.Location = New System.Drawing.Point(8, 16)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(81, 91)
        Me.PB1.TabIndex = 12
        Me.PB1.TabStop = False
        '
        'ButtonUp
        '
        Me.ButtonUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonUp.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonUp.Location = New System.Drawing.Point(280, 32)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(32, 40)
        Me.ButtonUp.TabIndex = 25
        Me.ButtonUp.Text = "↑"
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Enabled = False
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(168, 216)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "完了"
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(256, 216)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "キャンセル"
        '
        'LblSign
        '
        Me.LblSign.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSign.Location = New System.Drawing.Point(8, 8)
        Me.LblSign.Name = "LblSign"
        Me.LblSign.Size = New System.Drawing.Size(320, 32)
        Me.LblSign.TabIndex = 27
        Me.LblSign.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 32)
        Me.Label1.TabIndex = 28
        '
        'FormSetting
        '
        Me.AcceptButton = Me.Button3
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(336, 246)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.LblSign, Me.Button4, Me.Button3, Me.GroupBox1, Me.Label2})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(344, 280)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(344, 280)
        Me.Name = "FormSetting"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "弐拾取り - 設定"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.SetNum1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblSign As System.Windows.Forms.Label
    Friend WithEvents LabelSign As System.Windows.Forms.Label
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SetNum1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
