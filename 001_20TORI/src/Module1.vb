'共通モジュール：各フォームで使う設定値と効果音
Module Module1

    '札の種類ごとの枚数（0～8 が壱～九の札、9 が特別札）。合計は48枚
    Public CardMany(9) As Byte
    'True ならコンピュータと人間、False なら人間と人間
    Public ManAndCom As Boolean
    '0 が標準、1～3 が設定1～設定3
    Public LevelSetting As Byte
    '効果音のオン／オフ
    Public Sounds As Boolean
    'プログラムのフォルダ（末尾に区切り文字が付く）
    Public Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar

    Dim WaitTime As Integer = 2

    '札を取るまでの待ち時間（1～3）を設定する
    Public Sub GetTime(ByVal n As Integer)
        WaitTime = n
    End Sub

    '待ち時間をミリ秒で返す
    Public Function GetTimeRet() As Integer
        Return WaitTime * 1000
    End Function

    '効果音（0 ボタン、1 札選択、2 コンピュータ戦の札選択、3 札の獲得、4 ゲーム終了）
    Public Sub WAVE(ByVal n As Integer)
        If Sounds Then
            Dim Files() As String = {"Button.wav", "Card.wav", "CardCom.wav", "Get.wav", "End.wav"}
            Form1.PlaySound(Folder & Files(n), 0, Form1.SND_ASYNC)
        End If
    End Sub

End Module
