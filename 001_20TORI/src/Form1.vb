' Runs one game of a card-taking game on a form. CardNumber's 48 slots are filled from CardMany
' and shuffled; the first 24 go face down to the upper side and the rest to the lower side.
' TimerCard lays the cards out one pair per tick. After that, each click, or the computer's random
' pick in MathCard, reveals one card per side per round. MathCard totals the revealed cards, and
' when a side wins the round it starts TimerCom, whose tick removes those cards, credits them to
' the winner and stacks mini cards. The shared arrays CardMode, OnOff and GetCard carry the state,
' and EndingMode runs once no face-down card is left.
Imports System.Runtime.InteropServices


Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理を InitializeComponent() 呼び出しの後に追加します。
    End Sub

#End Region
    ''' <summary>
    ''' Win32 PlaySound import bound to the ANSI entry point PlaySoundA, so the file name string is
    ''' marshalled as ANSI.
    ''' </summary>
    Declare Function PlaySound Lib "winmm.dll" Alias _
       "PlaySoundA" (ByVal lpszName As String, ByVal _
       hModule As Integer, ByVal dwFlags As Integer) As _
       Integer
    'SND_ASYNCをコメントアウトするとサウンドを出した状態でプロセスは中断される
    Friend Const SND_ASYNC As Integer = &H1  '非同期(先) 

    ''' <summary>
    ''' Set by MathCard before TimerCom starts, and read by TimerCom_Tick to choose the stack and
    ''' the GetCard slot.
    ''' </summary>
    Dim UpPlayerWin As Boolean               '上プレイヤー（コンピュータあるいは人間）の勝敗
    Dim GetCard(1) As Short                 '上下プレイヤーの獲得した枚数を出す
    ''' <summary>
    ''' Index 0 is the upper side and 1 the lower side; per slot, 1 means face down and clickable, 2
    ''' revealed and not yet collected, 0 taken and covered.
    ''' </summary>
    Dim CardMode(1, 23) As Short            'カードの状態を出す
    Dim sum1, sum2 As Short
    Dim Ending As Boolean = True            'エンディングメニューがでる動作を制御する
    ''' <summary>
    ''' Slots 0-23 belong to the upper side and 24-47 to the lower side, so slot j of side i is
    ''' CardNumber(i * 24 + j).
    ''' </summary>
    Dim CardNumber(47) As Short
    ''' <summary>
    ''' OnOff(0) and OnOff(1) say whether the upper and lower side may still reveal a card this
    ''' round; both False means the round is ready to be judged.
    ''' </summary>
    Dim OnOff(1) As Boolean
    Dim CardSum(1) As Short

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j, k, Temp As Short

        TimerCom.Interval = GetTimeRet 'Form Componentに値が反映されていないからForm1_Load内で設定する

        ' Fills CardNumber in runs: value i + 1 repeated CardMany(i) times for i = 0 to 8, then
        ' CardMany(9) cards of value 20; k is the next free slot.
        k = 0
        For i = 0 To 8
            For j = k To k + CardMany(i) - 1
                CardNumber(j) = i + 1
            Next
            k = k + CardMany(i)
        Next
        For i = k To k + CardMany(9) - 1
            CardNumber(i) = 20
        Next
        Randomize()
        ' Shuffles from the top slot down, swapping slot i with a random slot at or below it.
        For i = 47 To 1 Step -1
            ' Rnd is below 1, so j runs from 0 to i. For i = 47 that is 0 to 47.
            j = Int((i + 1) * Rnd())
            Temp = CardNumber(i)
            CardNumber(i) = CardNumber(j)
            CardNumber(j) = Temp
        Next
        ' Every slot on both sides starts face down.
        For i = 0 To 1
            For j = 0 To 23
                CardMode(i, j) = 1
            Next
        Next
        '文字画像の読み込み
        Select Case ManAndCom
            Case False
                LblPlayerUp.Image = ImagePlayer.Images(0)
                LblPlayerDown.Image = ImagePlayer.Images(0)
                LblNameUp.Text = "人間①"
                LblNameDown.Text = "人間②"
            ' Against the computer, the upper side is the computer and the lower side the human.
            Case True
                LblPlayerUp.Image = ImagePlayer.Images(1)
                LblPlayerDown.Image = ImagePlayer.Images(0)
                LblNameUp.Text = "ｺﾝﾋﾟｭｰﾀ"
                LblNameDown.Text = "人間"
        End Select

        ' Dealing runs on TimerCard, and clicks do nothing until its last tick sets OnOff.
        TimerCard.Enabled = True
    End Sub
    'グラフィックスをセーブ(自陣配置)
    Private Function CardSet1(ByVal i As Short, ByVal num As Short, ByVal Enb As Boolean)
        ' A fresh Label is made on each call, and only index i of this local array is used, so
        ' each state change adds another label at the same spot.
        Dim LabelCard(23) As Label
        Dim x, y As Short
        LabelCard(i) = New Label
        LabelCard(i).Visible = True
        ' num 0 is the card back, the only clickable state.
        If num = 0 And Enb = True Then
            LabelCard(i).Cursor = Cursors.Hand 'カーソルの指定
        End If

        LabelCard(i).BackColor = Color.Green
        ' With Enb False no image is set, leaving a plain green label that hides a taken card.
        If Enb = True Then
            LabelCard(i).Image = ImageCard.Images(num)
        End If
        LabelCard(i).Width = 81
        LabelCard(i).Height = 91

        ' Slot i maps to an 8-column grid: slot 10 is column 2, row 1, so Left 176 and Top 96.
        x = i Mod 8
        y = i \ 8

        LabelCard(i).Left = x * 88
        LabelCard(i).Top = y * 96
        ' TabIndex keeps the slot number so the click handler can find the card in CardMode and
        ' CardNumber.
        LabelCard(i).TabIndex = i
        Controls.Add(LabelCard(i))

        ' Revealed faces and blank covers are brought in front of the earlier back-face label at
        ' the same spot; only a fresh back face gets the click handler.
        If num <> 0 Or Enb = False Then           '相手からのカードが取られる時
            LabelCard(i).BringToFront()
        Else                                    '自分の枚数が取られる時
            AddHandler LabelCard(i).Click, AddressOf MixLabel1_Click
        End If

        ' Any upper placement ends the upper side's turn, including during the deal; TimerCard's
        ' last tick resets it afterwards.
        OnOff(0) = False
        ' Between two humans an upper reveal may complete the round, so it is judged here. Against
        ' the computer MathCard is reached only from CardSet2, which keeps the computer's own pick
        ' in CardSet1 from re-entering MathCard.
        If ManAndCom = False And Enb = True Then
            MathCard()
        End If

    End Function
    '--------------------------------------------------
    'グラフィックスをセーブ(他陣配置)
    Private Function CardSet2(ByVal i As Short, ByVal num As Short, ByVal Enb As Boolean)
        Dim LabelCard(23) As Label
        Dim x, y As Short
        LabelCard(i) = New Label
        LabelCard(i).Visible = True
        If num = 0 And Enb = True Then
            LabelCard(i).Cursor = Cursors.Hand 'カーソルの指定
        End If

        LabelCard(i).BackColor = Color.Green
        If Enb = True Then
            LabelCard(i).Image = ImageCard.Images(num)
        End If
        LabelCard(i).Width = 81
        LabelCard(i).Height = 91

        x = i Mod 8
        y = i \ 8

        LabelCard(i).Left = x * 88
        ' Same grid as CardSet1, shifted 345 pixels down for the lower side.
        LabelCard(i).Top = y * 96 + 345
        LabelCard(i).TabIndex = i
        Controls.Add(LabelCard(i))

        If num <> 0 Or Enb = False Then          '相手の枚数が取られる時
            LabelCard(i).BringToFront()             '自分からのカードが取られる時
        Else
            AddHandler LabelCard(i).Click, AddressOf MixLabel2_Click
        End If

        OnOff(1) = False

        ' Called on every placement; during the deal and inside TimerCom_Tick it has no effect,
        ' because TimerCard or TimerCom is still enabled.
        MathCard()

    End Function
    '-----------------------------------------------------

    'カード画面を設定する関数
    Private Sub TimerCard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCard.Tick
        ' Static counter: tick n deals slot n to both sides, so 24 ticks deal all 48 cards.
        Static i As Short = 0
        CardSet1(i, 0, True)
        CardSet2(i, 0, True)
        ' The last slot is placed before the timer stops, so MathCard does nothing throughout
        ' dealing. Against the computer, only the lower human side is then clickable.
        If i = 23 Then
            TimerCard.Enabled = False
            If ManAndCom = True Then
                OnOff(0) = False
                OnOff(1) = True
            Else
                OnOff(0) = True
                OnOff(1) = True
            End If
            StatusBar1.Text = "ゲーム開始!!　自陣にある好きな札を選んでください。"
        End If
        i = i + 1
    End Sub

    Private Sub MenuItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInfo.Click
        Dim InformationVersion As New FormVersion
        InformationVersion.Show() 'Version情報を表示する
    End Sub

    Private Sub MenuItemEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEnd.Click
        End 'おわり
    End Sub


    'LabelにMIXTABINDEXをクリックした時の場合分け (自陣)
    Private Sub MixLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tempnum As Short
        ' Clicks count only on the upper side's turn, which never comes against the computer.
        If OnOff(0) = True Then                               'カードを取る順番だったら
            'WAVEモジュールファイル(ワヲワヲワヲ！）
            If ManAndCom = False Then WAVE(1)

            CardMode(0, CType(sender, Label).TabIndex) = 2        '消えたカードは2
            tempnum = CardNumber(CType(sender, Label).TabIndex) 'カードの枚数(文字として処理)を変数に格納する

            ' Upper faces use image index value + 10, so 20 is first turned into 10 to land on
            ' index 20; CardNumber itself still holds 20 for the totals.
            If tempnum = 20 Then tempnum = 10                    'カードの枚数が20だったら10枚に設定
            CardSet1(CType(sender, Label).TabIndex, tempnum + 10, True)
        End If
    End Sub
    'LabelにTABINDEX+24をクリックした時の場合分け （他陣）
    Private Sub MixLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OnOff(1) = True Then

            ' Against the computer the lower side plays sound 2; between humans both sides play
            ' sound 1.
            If ManAndCom = True Then
                WAVE(2)
            Else
                WAVE(1)
            End If

            CardMode(1, CType(sender, Label).TabIndex) = 2
            ' Lower slot j reads CardNumber(j + 24); its faces use the value itself as image
            ' index, with 20 shown as index 10.
            Dim tempnum As Short = CardNumber(CType(sender, Label).TabIndex + 24)
            If tempnum = 20 Then tempnum = 10

            CardSet2(CType(sender, Label).TabIndex, tempnum, True)   'カード画面を設定する関数
        End If
    End Sub

    Private Sub MenuItemMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMenu.Click

        Ending = False '終了メニューが出ないようにする
        ' Close raises Form1_Closing, which now resets Ending instead of ending the program.
        Me.Close()   '今のフォームを閉じる
        Dim FormStartMove As New FormStart
        FormStartMove.Show() 'スタート画面に遷移する
    End Sub

    '「人の自陣クリック」（１回） －＞「コンピュータの自陣クリック」（１回）のループ
    '「コンピュータの自陣クリック」（１回） －＞「人の自陣クリック」（１回）のループ
    'グラフィックスを読み込む
    Private Function MathCard()
        Dim i, j As Short
        Dim Uchi(1) As Short

        ' Does nothing while TimerCard is dealing or while TimerCom waits to collect a decided
        ' round.
        If TimerCard.Enabled = False And TimerCom.Enabled = False Then
            If ManAndCom = True Then                          'コンピュータと人間ならば
                Dim TempNum As Short = 0
                Dim Number(23) As Short
                ' Collects the upper side's face-down slots into Number(0 .. TempNum - 1).
                For i = 0 To 23
                    If CardMode(0, i) = 1 Then
                        Number(TempNum) = i
                        TempNum = TempNum + 1
                    End If
                Next

                ' With TempNum = 5, Int(5 * Rnd()) is 0 to 4, so Number(RandomIndex) is one of the
                ' five collected slots.
                Dim RandomIndex As Object
                Randomize()          '並び変える。TimerCardのブロックの前なので即座に実行

                'Numberのカードの枚数を取得するため取得した配列の枚数をRandomIndexに代入する
                RandomIndex = Int(TempNum * Rnd())
                'i+1のカードを取る
                CardMode(0, Number(RandomIndex)) = 2
                Dim tmp As Short = CardNumber(Number(RandomIndex))
                If tmp = 20 Then tmp = 10
                ' CardSet1 ends the upper turn, so the check below sees both sides done once the
                ' human has also clicked.
                CardSet1(Number(RandomIndex), tmp + 10, True)
            End If

            'コンピュータの評価（カードの数が多い方が取る）
            If OnOff(0) = False And OnOff(1) = False Then

                'コンピュータの評価
                'カードの総数を求める
                For i = 0 To 1
                    ' Sums every revealed, uncollected card per side, 20 counting as 20; cards
                    ' from undecided rounds stay revealed and keep adding up.
                    For j = 0 To 23
                        If CardMode(i, j) = 2 Then
                            Uchi(i) += CardNumber(i * 24 + j)
                        End If
                    Next
                Next
                'カードの総数からカード獲得によるカードの総数を求める
                If Uchi(0) < 20 And Uchi(1) < 20 Then
                    ' Neither side has reached 20, so play goes on and the revealed cards stay in
                    ' the pot.
                    StatusBar1.Text = "(評価)" _
                    & LblNameUp.Text & ":" & Uchi(0) & " " _
                    & LblNameDown.Text & ":" & Uchi(1)
                    'コンピュータと人間か人間と人間ならば
                    If ManAndCom = True Then OnOff(0) = False : OnOff(1) = True Else OnOff(0) = True : OnOff(1) = True

                ElseIf Uchi(0) >= 20 And Uchi(1) < 20 Then
                    'コンピュータが勝つならば
                    StatusBar1.Text = "(評価)" _
                      & LblNameUp.Text & ":" & Uchi(0) & " " _
                    & LblNameDown.Text & ":" & Uchi(1) & "    " _
                    & LblNameUp.Text & "がカードを取ります。"
                    ' A side that reaches 20 while the other stays below takes the pot; TimerCom
                    ' collects it after its interval.
                    UpPlayerWin = True
                    TimerCom.Enabled = True
                ElseIf Uchi(0) < 20 And Uchi(1) >= 20 Then
                    'コンピュータが負けるならば
                    StatusBar1.Text = "(評価)" _
                      & LblNameUp.Text & ":" & Uchi(0) & " " _
                    & LblNameDown.Text & ":" & Uchi(1) & "    " _
                    & LblNameDown.Text & "がカードを取ります。"
                    ' Example: 9 + 8 = 17 on top against 5 + 20 = 25 below goes to the lower side.
                    UpPlayerWin = False
                    TimerCom.Enabled = True
                Else
                    ' Both sides at 20 or more: the larger total wins, so 24 against 21 goes to
                    ' the upper side, and equal totals keep playing.
                    If Uchi(0) > Uchi(1) Then
                        'コンピュータが勝つならば
                        StatusBar1.Text = "(評価)" _
                      & LblNameUp.Text & ":" & Uchi(0) & " " _
                   & LblNameDown.Text & ":" & Uchi(1) & "    " _
                   & LblNameUp.Text & "がカードを取ります。"
                        UpPlayerWin = True
                        TimerCom.Enabled = True
                    ElseIf Uchi(0) < Uchi(1) Then
                        'コンピュータが負けるならば
                        StatusBar1.Text = "(評価)" _
                       & LblNameUp.Text & ":" & Uchi(0) & " " _
                    & LblNameDown.Text & ":" & Uchi(1) & "    " _
                    & LblNameDown.Text & "がカードを取ります。"
                        UpPlayerWin = False
                        TimerCom.Enabled = True
                    Else
                        StatusBar1.Text = "(評価)" _
                        & LblNameUp.Text & ":" & Uchi(0) & " " _
                        & LblNameDown.Text & ":" & Uchi(1)
                        'コンピュータと人間か人間と人間ならば
                        If ManAndCom = True Then OnOff(0) = False : OnOff(1) = True Else OnOff(0) = True : OnOff(1) = True
                    End If
                End If
            End If

            ' With no collection pending, the game ends once neither side has a face-down slot;
            ' the GoTo skips EndingMode as soon as one is found.
            If TimerCom.Enabled = False Then
                For i = 0 To 1
                    For j = 0 To 23
                        If CardMode(i, j) = 1 Then GoTo EndOk
                    Next
                Next
                EndingMode()
EndOk:
            End If
        End If
    End Function

    'カードの束を添付する関数
    Private Function PutMiniCard(ByVal Many As Short, ByVal UpSet As Boolean)
        ' These Static counters shadow the class fields of the same names and keep each stack's
        ' height across calls.
        Static sum1, sum2 As Short
        Dim i As Short
        Dim LabelPut As Label

        If UpSet = True Then
            For i = 0 To Many - 1
                LabelPut = New Label
                LabelPut.BringToFront()
                LabelPut.Image = ImageMini.Images(0)
                LabelPut.Width = 44
                LabelPut.Height = 50
                LabelPut.Left = 896
                ' The upper stack grows downward in 8-pixel steps: the first mini card is at Top
                ' 24, the third at 40.
                LabelPut.Top = 32 + 8 * (sum1 - 1)
                Controls.Add(LabelPut)
                sum1 += 1
            Next
        Else
            For i = 0 To Many - 1
                LabelPut = New Label
                LabelPut.BringToFront()
                LabelPut.Image = ImageMini.Images(0)
                LabelPut.Width = 44
                LabelPut.Height = 50
                LabelPut.Left = 896
                ' The lower stack grows upward: the first mini card is at Top 558, the third at
                ' 542.
                LabelPut.Top = 550 - 8 * (sum2 - 1)
                Controls.Add(LabelPut)
                sum2 += 1
            Next
        End If

    End Function

    '評価値のタイマー
    Private Sub TimerCom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCom.Tick
        Dim Many As Short
        Dim i, j As Short

        ' Each revealed card is marked taken and covered by a blank label; Many counts them across
        ' both sides, so the round's winner gets the whole pot.
        For i = 0 To 1
            For j = 0 To 23
                If CardMode(i, j) = 2 Then
                    CardMode(i, j) = 0                          '消す
                    Many += 1
                    If i = 0 Then                               '上プレイヤーの時の動作
                        CardSet1(j, 1, False)
                    Else                                      '下プレイヤーの時の動作
                        CardSet2(j, 1, False)
                    End If
                End If
            Next
        Next
        '勝った時のカードの束用
        PutMiniCard(Many, UpPlayerWin)

        'カードの獲得枚数を取得
        Select Case UpPlayerWin
            Case True
                GetCard(0) += Many
            Case False
                GetCard(1) += Many
        End Select

        'カードモードをチェック
        For i = 0 To 1
            For j = 0 To 23
                ' Same end check as in MathCard, run after the pot is collected.
                If CardMode(i, j) = 1 Then GoTo EndOk
            Next
        Next
        EndingMode()
EndOk:

        ' Opens the next round; the flags are reset even when EndingMode has just run.
        If ManAndCom = True Then                          'コンピュータと人間ならば
            OnOff(0) = False
            OnOff(1) = True
        Else
            OnOff(0) = True
            OnOff(1) = True
        End If
        ' Stopping the timer only now keeps the MathCard calls made by CardSet2 above from doing
        ' anything.
        TimerCom.Enabled = False
        'WAVEモジュールファイル
        WAVE(3)
    End Sub

    '終了画面に遷移する
    Private Sub EndingMode()
        TimerCom.Enabled = False '評価タイマーをOFFにする
        ' The side with more collected cards wins, and the label shown depends on the mode: 30
        ' against 18 shows Label1 against the computer and Label4 between humans.
        If GetCard(0) > GetCard(1) Then
            If ManAndCom = True Then
                Label1.Visible = True
            Else
                Label4.Visible = True
            End If
        ElseIf GetCard(0) < GetCard(1) Then
            If ManAndCom = True Then
                Label2.Visible = True
            Else
                Label5.Visible = True
            End If
        Else
            '１Pと２Pの獲得したカードの枚数が同じならば
            Label3.Visible = True
        End If

        GroupBox.BringToFront()
        GroupBox.Visible = True
        'WAVEモジュールファイル(ワヲワヲワヲ！）
        WAVE(4)
    End Sub

    ''' <summary>
    ''' Opens the help file under Folder; any exception, such as a missing file, is reported in a
    ''' message box.
    ''' </summary>
    Private Sub MenuItemHlp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHlp.Click

        '　ヘルプファイルの起動
        Try

            '　作成したヘルプファイルが存在する場合、ヘルプファイルを起動します
            System.Windows.Forms.Help.ShowHelp(Me, Folder & "20TORIHelp.chm")
        Catch ex As Exception
            '　ヘルプファイルが存在しない場合
            MsgBox("ヘルプファイル20TORIHelp.chmが見つかりません。", MsgBoxStyle.Critical)
        End Try

    End Sub

    '誤ってフォームを閉じることを避ける（FormClosingというのもある）
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Ending True means a plain close, which ends the whole program. The menu and return
        ' button clear it first so only this form closes, and it is set back for the next close.
        If Ending = True Then End '終わる
        Ending = True
    End Sub

    '終了画面からスタート画面に遷移
    Private Sub BtnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReturn.Click
        ' Same sequence as MenuItemMenu_Click, reached from the end-of-game panel.
        Ending = False '終了メニューが出ないようにする
        Me.Close()   '今のフォームを閉じる
        Dim FormStartMove As New FormStart
        FormStartMove.Show() 'スタート画面に遷移する
    End Sub
End Class
