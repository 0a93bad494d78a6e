<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'この部分の内容はコード エディタを使用して変更しないでください。Windows フォーム デザイナを使用して作成してください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItemEnd = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItemHlp = New System.Windows.Forms.MenuItem
        Me.MenuItemInfo = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.LblPlayerUp = New System.Windows.Forms.Label
        Me.LblNameUp = New System.Windows.Forms.Label
        Me.LblPlayerDown = New System.Windows.Forms.Label
        Me.LblNameDown = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox = New System.Windows.Forms.GroupBox
        Me.BtnReturn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TimerCard = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCom = New System.Windows.Forms.Timer(Me.components)
        Me.ImageCard = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageMini = New System.Windows.Forms.ImageList(Me.components)
        Me.ImagePlayer = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemMenu, Me.MenuItem3, Me.MenuItemEnd})
        Me.MenuItem1.Text = "ゲーム(&G)"
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.Index = 0
        Me.MenuItemMenu.Text = "初期画面に戻る(&M)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MenuItemEnd
        '
        Me.MenuItemEnd.Index = 2
        Me.MenuItemEnd.Text = "終了(&X)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemHlp, Me.MenuItemInfo})
        Me.MenuItem2.Text = "ヘルプの表示(&H)"
        '
        'MenuItemHlp
        '
        Me.MenuItemHlp.Index = 0
        Me.MenuItemHlp.Text = "HTMLヘルプ(&H)"
        '
        'MenuItemInfo
        '
        Me.MenuItemInfo.Index = 1
        Me.MenuItemInfo.Text = "バージョン情報(&I)"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 642)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(952, 22)
        Me.StatusBar1.TabIndex = 0
        Me.StatusBar1.Text = "札を配っています..."
        '
        'LblPlayerUp
        '
        Me.LblPlayerUp.Location = New System.Drawing.Point(760, 8)
        Me.LblPlayerUp.Name = "LblPlayerUp"
        Me.LblPlayerUp.Size = New System.Drawing.Size(81, 91)
        Me.LblPlayerUp.TabIndex = 1
        '
        'LblNameUp
        '
        Me.LblNameUp.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblNameUp.ForeColor = System.Drawing.Color.White
        Me.LblNameUp.Location = New System.Drawing.Point(736, 104)
        Me.LblNameUp.Name = "LblNameUp"
        Me.LblNameUp.Size = New System.Drawing.Size(129, 32)
        Me.LblNameUp.TabIndex = 2
        Me.LblNameUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPlayerDown
        '
        Me.LblPlayerDown.Location = New System.Drawing.Point(760, 537)
        Me.LblPlayerDown.Name = "LblPlayerDown"
        Me.LblPlayerDown.Size = New System.Drawing.Size(81, 91)
        Me.LblPlayerDown.TabIndex = 3
        '
        'LblNameDown
        '
        Me.LblNameDown.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblNameDown.ForeColor = System.Drawing.Color.White
        Me.LblNameDown.Location = New System.Drawing.Point(736, 500)
        Me.LblNameDown.Name = "LblNameDown"
        Me.LblNameDown.Size = New System.Drawing.Size(129, 32)
        Me.LblNameDown.TabIndex = 4
        Me.LblNameDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Location = New System.Drawing.Point(0, 314)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(880, 1)
        Me.Label30.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Location = New System.Drawing.Point(880, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(1, 642)
        Me.Label33.TabIndex = 6
        '
        'GroupBox
        '
        Me.GroupBox.BackColor = System.Drawing.Color.White
        Me.GroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnReturn, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1})
        Me.GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox.Location = New System.Drawing.Point(192, 208)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(496, 216)
        Me.GroupBox.TabIndex = 7
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "ゲーム終了"
        Me.GroupBox.Visible = False
        '
        'BtnReturn
        '
        Me.BtnReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReturn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnReturn.Location = New System.Drawing.Point(168, 136)
        Me.BtnReturn.Name = "BtnReturn"
        Me.BtnReturn.Size = New System.Drawing.Size(160, 56)
        Me.BtnReturn.TabIndex = 0
        Me.BtnReturn.Text = "戻る"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 56)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "コンピュータの勝ち"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(464, 56)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "あなたの勝ち"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 56)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "引き分け"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 56)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "人間①の勝ち"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(464, 56)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "人間②の勝ち"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'TimerCard
        '
        Me.TimerCard.Interval = 50
        '
        'ImageCard
        '
        Me.ImageCard.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageCard.ImageSize = New System.Drawing.Size(81, 91)
        Me.ImageCard.ImageStream = CType(resources.GetObject("ImageCard.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageCard.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageMini
        '
        Me.ImageMini.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageMini.ImageSize = New System.Drawing.Size(44, 50)
        Me.ImageMini.ImageStream = CType(resources.GetObject("ImageMini.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageMini.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImagePlayer
        '
        Me.ImagePlayer.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImagePlayer.ImageSize = New System.Drawing.Size(81, 91)
        Me.ImagePlayer.ImageStream = CType(resources.GetObject("ImagePlayer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImagePlayer.TransparentColor = System.Drawing.Color.Transparent
        '
        'Form1
        '
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(952, 664)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox, Me.Label33, Me.Label30, Me.LblNameDown, Me.LblPlayerDown, Me.LblNameUp, Me.LblPlayerUp, Me.StatusBar1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "弐拾取り - 対戦"
        Me.GroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItemEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHlp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemInfo As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ImageMini As System.Windows.Forms.ImageList
    Friend WithEvents TimerCard As System.Windows.Forms.Timer
    Friend WithEvents ImageCard As System.Windows.Forms.ImageList
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents LblNameUp As System.Windows.Forms.Label
    Friend WithEvents LblPlayerUp As System.Windows.Forms.Label
    Friend WithEvents LblPlayerDown As System.Windows.Forms.Label
    Friend WithEvents LblNameDown As System.Windows.Forms.Label
    Friend WithEvents ImagePlayer As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReturn As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TimerCom As System.Windows.Forms.Timer
End Class
