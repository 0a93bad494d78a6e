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
