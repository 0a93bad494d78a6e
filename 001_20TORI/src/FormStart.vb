' Start window of a card game: it launches the application, restores the sound and GetTime choices
' from the current user's registry key, and keeps the shared CardMany counts in step with the
' level chosen in ComboBox1. The Load handler runs first and sets the defaults. Changing the level
' loads one of three saved card sets, or a fixed default set, and checks that the counts total 48.
' The Activated handler redraws the counts each time the form regains focus, so edits made in the
' settings dialog show up. Other handlers open the game, settings, help and info windows, and
' closing this form ends the program.
Imports Microsoft.Win32

Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point. The message loop runs for as long as this form is open.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New FormStart)
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
    End Sub

    'コードソース

    Dim checking As Boolean = True

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' WAVE(0) is called before each window opens, as on Button1.
        WAVE(0)
        Dim frmFormSetting As New FormSetting
        ' The dialog is modal, so the Activated handler fires again when it closes and shows any
        ' changed counts.
        frmFormSetting.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        WAVE(0)
        Dim frmForm1 As New Form1
        ' The start form is hidden before the modal game form opens, so only the game window stays
        ' visible while it is running.
        Me.Hide()
        frmForm1.ShowDialog()
    End Sub

    Private Sub FormStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RegUser As RegistryKey
        Label1.Image = ImageList1.Images(0)
        Label2.Image = ImageList1.Images(0)
        Label3.Image = ImageList1.Images(0)
        Label4.Image = ImageList1.Images(0)
        Label5.Image = ImageList1.Images(0)
        Label6.Image = ImageList1.Images(0)
        ' Defaults are set first, so a missing or unreadable registry value leaves sound on and
        ' GetTime at 2.
        Sounds = True
        GetTime(2)
        ComboBox1.Text = "標準"
        ListBox1.SelectedIndex = 0
        Try
            ' CreateSubKey opens the key, or creates it if it does not exist. Any failure is
            ' swallowed and the defaults set above remain.
            RegUser = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\20TORI")
            ' The value is compared as the text "True" or "False". Any other value, including the
            ' empty default, leaves Sounds unchanged.
            Select Case RegUser.GetValue("Sound", "")
                Case "True"
                    Sounds = True
                Case "False"
                    Sounds = False
            End Select
        Catch
        End Try

        Dim Result As Object

        Try
            ' If the first Try failed before RegUser was set, this line throws, and the empty
            ' Catch keeps GetTime(2).
            Result = RegUser.GetValue("GetTime", "")
            Select Case Result
                Case "1"
                    GetTime(1)
                Case "2"
                    GetTime(2)
                Case "3"
                    GetTime(3)
            End Select
            RegUser.Close()
        Catch
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index 0, or no selection, means the standard level: Button2 (settings) is disabled and
        ' fixed counts are used.
        Select Case ComboBox1.SelectedIndex
            Case 1
                LevelSetting = 1
                Button2.Enabled = True
            Case 2
                LevelSetting = 2
                Button2.Enabled = True
            Case 3
                LevelSetting = 3
                Button2.Enabled = True
            Case Else
                LevelSetting = 0
                Button2.Enabled = False
        End Select

        '読み込みモード
        Dim RegSet As RegistryKey
        If LevelSetting = 0 Then
            Dim i As Byte = 0
            ' Fills indexes 0 to 8 with 5. The loop stops once i reaches 9, and the last slot is
            ' set to 3, giving 9×5+3 = 48.
            Do
                CardMany(i) = 5
                i = i + 1
            Loop While 0 <= i And i <= 8
            CardMany(9) = 3
        Else
            Try
                ' Each level has its own subkey, and the fallbacks for that level also total 48.
                ' For example, Set1 is 4+4+4+5×6+6 = 48 and Set3 is 6+4+6+4+6+4+6+4+7+1 = 48.
                Select Case LevelSetting
                    Case 1
                        RegSet = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\20TORI\Set1")
                        CardMany(0) = RegSet.GetValue("1", 4)
                        CardMany(1) = RegSet.GetValue("2", 4)
                        CardMany(2) = RegSet.GetValue("3", 4)
                        CardMany(3) = RegSet.GetValue("4", 5)
                        CardMany(4) = RegSet.GetValue("5", 5)
                        CardMany(5) = RegSet.GetValue("6", 5)
                        CardMany(6) = RegSet.GetValue("7", 5)
                        CardMany(7) = RegSet.GetValue("8", 5)
                        CardMany(8) = RegSet.GetValue("9", 5)
                        CardMany(9) = RegSet.GetValue("S", 6)
                    Case 2
                        RegSet = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\20TORI\Set2")
                        CardMany(0) = RegSet.GetValue("1", 5)
                        CardMany(1) = RegSet.GetValue("2", 5)
                        CardMany(2) = RegSet.GetValue("3", 5)
                        CardMany(3) = RegSet.GetValue("4", 5)
                        CardMany(4) = RegSet.GetValue("5", 5)
                        CardMany(5) = RegSet.GetValue("6", 5)
                        CardMany(6) = RegSet.GetValue("7", 6)
                        CardMany(7) = RegSet.GetValue("8", 6)
                        CardMany(8) = RegSet.GetValue("9", 6)
                        CardMany(9) = RegSet.GetValue("S", 0)
                    Case 3
                        RegSet = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\20TORI\Set3")
                        CardMany(0) = RegSet.GetValue("1", 6)
                        CardMany(1) = RegSet.GetValue("2", 4)
                        CardMany(2) = RegSet.GetValue("3", 6)
                        CardMany(3) = RegSet.GetValue("4", 4)
                        CardMany(4) = RegSet.GetValue("5", 6)
                        CardMany(5) = RegSet.GetValue("6", 4)
                        CardMany(6) = RegSet.GetValue("7", 6)
                        CardMany(7) = RegSet.GetValue("8", 4)
                        CardMany(8) = RegSet.GetValue("9", 7)
                        CardMany(9) = RegSet.GetValue("S", 1)
                End Select
                RegSet.Close()
            Catch
                '読み込まれた値が不正----
                MsgBox("レジストリの読み込みエラーです。設定を初期値に戻します。", _
                        MsgBoxStyle.Critical, "20TORI--Error")
                Dim i As Byte = 0
                Do
                    CardMany(i) = 5
                    i = i + 1
                Loop While 0 <= i And i <= 8
                CardMany(9) = 3
            End Try
            '------
            Try
                Dim i As Byte = 0
                Dim CountCard As Byte = 0
                ' Adds all ten counts. CountCard is a Byte, so a total above 255 overflows and is
                ' handled by the second Catch below.
                Do
                    CountCard = CountCard + CardMany(i)
                    i = i + 1
                Loop While i >= 0 And i <= 9
                ' Every valid set holds exactly 48 cards. Any other total, such as a stored 9 in
                ' place of a 5 (52), resets the counts to the standard set.
                If CountCard <> 48 Then
                    '読み込まれた値が不正----
                    MsgBox("読み込まれた値が不正です。設定を初期値に戻します。(1)", _
                        MsgBoxStyle.Critical, _
                        "20TORI--Error")
                    i = 0
                    Do
                        CardMany(i) = 5
                        i = i + 1
                    Loop While 0 <= i And i <= 8
                    CardMany(9) = 3
                End If
            Catch
                '読み込まれた値が不正----
                MsgBox("読み込まれた値が不正です。設定を初期値に戻します。(2)", _
                    MsgBoxStyle.Critical, _
                    "20TORI--Error")
                Dim i As Byte = 0
                Do
                    CardMany(i) = 5
                    i = i + 1
                Loop While 0 <= i And i <= 8
                CardMany(9) = 3
            End Try
        End If

        ' The counts are split over two text boxes, five card kinds each. The same text is rebuilt
        ' in the Activated handler.
        TextBox1.Text = "壱の札--" & CardMany(0) & "枚" & vbCr & _
        "弐の札--" & CardMany(1) & "枚" & vbCr & _
        "参の札--" & CardMany(2) & "枚" & vbCr & _
        "四の札--" & CardMany(3) & "枚" & vbCr & _
        "五の札--" & CardMany(4) & "枚"
        TextBox2.Text = "六の札--" & CardMany(5) & "枚" & vbCr & _
        "七の札--" & CardMany(6) & "枚" & vbCr & _
        "八の札--" & CardMany(7) & "枚" & vbCr & _
        "九の札--" & CardMany(8) & "枚" & vbCr & _
        "特別札--" & CardMany(9) & "枚"
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Only the first list entry sets ManAndCom to True, and every other entry sets it to
        ' False.
        If ListBox1.SelectedIndex = 0 Then
            ManAndCom = True
        Else
            ManAndCom = False
        End If
    End Sub

    Private Sub FormStart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Redraws the counts each time the form is activated, so changes made in the settings
        ' dialog appear here after it closes.
        TextBox1.Text = "壱の札--" & CardMany(0) & "枚" & vbCr & _
"弐の札--" & CardMany(1) & "枚" & vbCr & _
"参の札--" & CardMany(2) & "枚" & vbCr & _
"四の札--" & CardMany(3) & "枚" & vbCr & _
"五の札--" & CardMany(4) & "枚"
        TextBox2.Text = "六の札--" & CardMany(5) & "枚" & vbCr & _
        "七の札--" & CardMany(6) & "枚" & vbCr & _
        "八の札--" & CardMany(7) & "枚" & vbCr & _
        "九の札--" & CardMany(8) & "枚" & vbCr & _
        "特別札--" & CardMany(9) & "枚"
    End Sub

    Private Sub FormStart_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'アプリケーションの終了

        End
    End Sub

    Private Sub MenuItemHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelp.Click
        Try
            ' Folder is joined straight to the file name, so it must already end with a path
            ' separator. Any exception is reported as a missing help file.
            Help.ShowHelp(Me, Folder & "20TORIHelp.chm")
        Catch
            MsgBox("ヘルプファイル20TORIHelp.chmが見つかりません。", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub MenuItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInfo.Click
        Dim frmVersion As New FormVersion
        ' Opened modeless, so the start window stays usable while the info window is open.
        frmVersion.Show()
    End Sub

    Private Sub BtnSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSystem.Click
        Dim frmSystem As New FormSystem
        ' Opened modally, like the settings dialog, so Activated refreshes the counts when it
        ' closes.
        frmSystem.ShowDialog()
    End Sub

End Class
