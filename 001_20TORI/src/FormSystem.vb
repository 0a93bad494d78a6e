Imports Microsoft.Win32

'システム設定（効果音と札を取るまでの待ち時間）
Public Class FormSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog shows the current settings. The wait is chosen by whole seconds: 3000 \ 1000 = 3
    ''' selects RadioTime3, and any value other than 1 or 3 selects 2 seconds.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '現在の設定を表示する
        ChkSound.Checked = Sounds
        Select Case GetTimeRet() \ 1000
            Case 1
                RadioTime1.Checked = True
            Case 3
                RadioTime3.Checked = True
            Case Else
                RadioTime2.Checked = True
        End Select
    End Sub

    Friend WithEvents ChkSound As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioTime1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTime2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTime3 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ChkSound = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioTime1 = New System.Windows.Forms.RadioButton
        Me.RadioTime2 = New System.Windows.Forms.RadioButton
        Me.RadioTime3 = New System.Windows.Forms.RadioButton
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkSound
        '
        Me.ChkSound.Location = New System.Drawing.Point(16, 8)
        Me.ChkSound.Name = "ChkSound"
        Me.ChkSound.Size = New System.Drawing.Size(200, 24)
        Me.ChkSound.TabIndex = 0
        Me.ChkSound.Text = "効果音を鳴らす"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioTime3, Me.RadioTime2, Me.RadioTime1})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 56)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "札を取るまでの待ち時間"
        '
        'RadioTime1
        '
        Me.RadioTime1.Location = New System.Drawing.Point(8, 24)
        Me.RadioTime1.Name = "RadioTime1"
        Me.RadioTime1.Size = New System.Drawing.Size(64, 24)
        Me.RadioTime1.TabIndex = 0
        Me.RadioTime1.Text = "1秒"
        '
        'RadioTime2
        '
        Me.RadioTime2.Location = New System.Drawing.Point(80, 24)
        Me.RadioTime2.Name = "RadioTime2"
        Me.RadioTime2.Size = New System.Drawing.Size(64, 24)
        Me.RadioTime2.TabIndex = 1
        Me.RadioTime2.Text = "2秒"
        '
        'RadioTime3
        '
        Me.RadioTime3.Location = New System.Drawing.Point(152, 24)
        Me.RadioTime3.Name = "RadioTime3"
        Me.RadioTime3.Size = New System.Drawing.Size(64, 24)
        Me.RadioTime3.TabIndex = 2
        Me.RadioTime3.Text = "3秒"
        '
        'BtnOK
        '
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnOK.Location = New System.Drawing.Point(72, 104)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCancel.Location = New System.Drawing.Point(160, 104)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "キャンセル"
        '
        'FormSystem
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(248, 136)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnCancel, Me.BtnOK, Me.GroupBox1, Me.ChkSound})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSystem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "弐拾取り - システム設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The wait starts at 2 when neither the 1- nor the 3-second option is chosen. The module
    ''' values are set before the registry write, so they apply to this session even if the write
    ''' fails. They are stored as the strings Boolean.ToString gives and "1" to "3".
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim n As Integer = 2
        If RadioTime1.Checked Then n = 1
        If RadioTime3.Checked Then n = 3
        Sounds = ChkSound.Checked
        GetTime(n)

        '次回起動時に FormStart_Load が読み込む
        Try
            Dim RegUser As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\20TORI")
            RegUser.SetValue("Sound", Sounds.ToString())
            RegUser.SetValue("GetTime", n.ToString())
            RegUser.Close()
        Catch
            MsgBox("レジストリの書き込みに失敗しました。", MsgBoxStyle.Critical, "20TORI--Error")
        End Try
        ' The dialog closes whether or not the write succeeded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the dialog, leaving the sound setting and the wait time as they were.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

End Class
