''' <summary>
''' Edits how many of each of ten card kinds make up a 48-card deck for one of three settings, and
''' saves the counts to the registry. The load handler copies the shared CardMany array into the
''' working OneCard array. The up and down buttons then step CardNum through cards 1 to 10 via
''' UpDown, which stores the spinner value for the card being left and loads the one being entered.
''' UpDown and the spinner handler apply the same rule: a card's count may not push the total of it
''' and the cards before it past 48, and the tenth card is set to whatever remains. Button3 copies
''' OneCard back into CardMany and writes it under the subkey for LevelSetting. Button4 closes
''' without saving.
''' </summary>
Public Class FormSetting
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' One-based index of the card now shown in the spinner; UpDown disables ButtonUp at 10 and
    ''' ButtonDown at 1 so it stays within 1 to 10.
    ''' </summary>
    Dim CardNum As Byte = 1
    ''' <summary>
    ''' Working copy of the ten counts, indexed CardNum - 1; entry 9 belongs to the last card, whose
    ''' count is derived rather than typed.
    ''' </summary>
    Dim OneCard(9) As Byte

    ''' <summary>
    ''' Moves to the next or previous card. The spinner value is saved into OneCard before CardNum
    ''' changes, so the count just typed is kept, and the new card's stored count is then loaded
    ''' into the spinner.
    ''' </summary>
    Private Function UpDown(ByVal Up As Boolean)
        SetNum1.Minimum = 0

        OneCard(CardNum - 1) = SetNum1.Value

        If Up = True Then
            CardNum = CardNum + 1
        Else
            CardNum = CardNum - 1
        End If

        ' Assigning Value raises SetNum1_ValueChanged, which already runs with the new CardNum;
        ' the label and clamp logic below repeats that work so it also happens when the stored
        ' value equals the old one and no event fires.
        SetNum1.Value = OneCard(CardNum - 1)

        ' Keeping CardNum between 1 and 10 keeps OneCard(CardNum - 1) inside the array bounds.
        If CardNum = 10 Then
            ButtonUp.Enabled = False
        Else
            ButtonUp.Enabled = True
        End If

        If CardNum = 1 Then
            ButtonDown.Enabled = False
        Else
            ButtonDown.Enabled = True
        End If

        ' A temporary Form1 is created only to read a card picture from its ImageCard list and is
        ' then disposed; the image index equals CardNum, so this form never uses index 0.
        Dim frm1 As New Form1

        PB1.Image = frm1.ImageCard.Images.Item(CardNum)
        frm1.Dispose()

        ' Cards one to nine show their own number as the value; card ten shows 20.
        Select Case CardNum
            Case 1
                LabelSign.Text = "札名称：壱の札価   値：1"
            Case 2
                LabelSign.Text = "札名称：弐の札価   値：2"
            Case 3
                LabelSign.Text = "札名称：参の札価   値：3"
            Case 4
                LabelSign.Text = "札名称：四の札価   値：4"
            Case 5
                LabelSign.Text = "札名称：五の札価   値：5"
            Case 6
                LabelSign.Text = "札名称：六の札価   値：6"
            Case 7
                LabelSign.Text = "札名称：七の札価   値：7"
            Case 8
                LabelSign.Text = "札名称：八の札価   値：8"
            Case 9
                LabelSign.Text = "札名称：九の札価   値：9"
            Case 10
                LabelSign.Text = "札名称：特別札価   値：20"
        End Select

        ' CardLeng sums the counts of the cards before the current one, OneCard(0) to
        ' OneCard(CardNum - 2). The label shows what is left for this card and the ones after it:
        ' 48 minus CardLeng minus this card's count.
        Dim i As Byte
        Dim CardLeng As Byte = 0

        Select Case CardNum
            Case 1
                Label1.Text = "弐～特:" & 48 - SetNum1.Value & "枚"
                Button3.Enabled = False
            Case 2
                For i = 0 To 0
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "参～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                ' Example at card 4 with counts 5, 5, 5 before it: CardLeng is 15. A spinner value
                ' of 40 gives 55, which is more than 48, so the value is cut to 33. That
                ' assignment raises ValueChanged, which rewrites the label as 48 - 15 - 33 = 0.
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 3
                For i = 0 To 1
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "四～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 4
                For i = 0 To 2
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "五～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 5
                For i = 0 To 3
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "六～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 6
                For i = 0 To 4
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "七～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 7
                For i = 0 To 5
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "八～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 8
                For i = 0 To 6
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "九～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            Case 9
                For i = 0 To 7
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "特別札:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
                Button3.Enabled = False
            ' The last card cannot be edited. Its count is set to 48 minus the sum of the first
            ' nine, so the ten counts add up to 48, and this is the only case that enables
            ' Button3.
            Case 10
                Label1.Text = "枚数変更不可"
                For i = 0 To 8
                    CardLeng = CardLeng + OneCard(i)
                Next
                SetNum1.Value = 48 - CardLeng
                Button3.Enabled = True
        End Select

    End Function

    ''' <summary>
    ''' Starts on card 1 with its picture and name, and shows which of the three settings is being
    ''' edited. It then fills OneCard from CardMany before setting the spinner, so the spinner shows
    ''' card 1's stored count.
    ''' </summary>
    Private Sub FormSetting_Load(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frm1 As New Form1

        PB1.Image = frm1.ImageCard.Images.Item(1)
        LabelSign.Text = "札名称：壱の札価   値：1"

        Select Case LevelSetting
            Case 1
                LblSign.Text = "<　設定1　の設定>"
            Case 2
                LblSign.Text = "<　設定2　の設定>"
            Case 3
                LblSign.Text = "<　設定3　の設定>"
        End Select

        Dim i As Byte

        For i = 0 To 9
            OneCard(i) = CardMany(i)
        Next

        ' Card 1 has no cards before it, so the count left over is simply 48 minus its own.
        Label1.Text = "弐～特:" & 48 - OneCard(0) & "枚"

        SetNum1.Value = OneCard(0)

    End Sub

    ''' <summary>
    ''' Both step buttons call WAVE(0) and then UpDown; they differ only in the direction passed.
    ''' </summary>
    Private Sub ButtonUp_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles ButtonUp.Click

        WAVE(0)
        UpDown(True)

    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles ButtonDown.Click

        WAVE(0)
        UpDown(False)

    End Sub

    ''' <summary>
    ''' Runs on every spinner change, including the ones UpDown and this handler cause by assigning
    ''' Value. It mirrors UpDown's label and clamp logic but leaves the button states alone. A clamp
    ''' reassigns Value, which runs this handler once more with an in-range value and rewrites the
    ''' label.
    ''' </summary>
    Private Sub SetNum1_ValueChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles SetNum1.ValueChanged

        Dim i As Byte
        Dim CardLeng As Byte = 0

        Select Case CardNum
            Case 1
                Label1.Text = "弐～特:" & 48 - SetNum1.Value & "枚"
            Case 2
                For i = 0 To 0
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "参～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 3
                For i = 0 To 1
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "四～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 4
                For i = 0 To 2
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "五～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 5
                For i = 0 To 3
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "六～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 6
                For i = 0 To 4
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "七～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 7
                For i = 0 To 5
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "八～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 8
                For i = 0 To 6
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "九～特:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            Case 9
                For i = 0 To 7
                    CardLeng = CardLeng + OneCard(i)
                Next
                Label1.Text = "特別札:" & (48 - CardLeng) - SetNum1.Value & "枚"
                If CardLeng + SetNum1.Value > 48 Then
                    SetNum1.Value = 48 - CardLeng
                End If
            ' On card 10 any edit is overwritten with the remainder, so the user cannot change
            ' that count.
            Case 10
                Label1.Text = "枚数変更不可"
                For i = 0 To 8
                    CardLeng = CardLeng + OneCard(i)
                Next
                SetNum1.Value = 48 - CardLeng
        End Select

    End Sub

    ''' <summary>
    ''' Saves the counts to CardMany and the registry, then closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles Button3.Click
        WAVE(0)

        ' UpDown has not yet stored the spinner value for card 10, so it is written into OneCard
        ' before the copy.
        OneCard(9) = SetNum1.Value

        Dim I As Byte

        For I = 0 To 9

            CardMany(I) = OneCard(I)

        Next

        ' Each setting number maps to its own subkey under HKEY_CURRENT_USER. Values "1" to "9"
        ' hold cards one to nine and "S" holds the tenth. A LevelSetting outside 1 to 3 writes
        ' nothing.
        Try

            Dim keySW As Microsoft.Win32.RegistryKey

            Select Case LevelSetting
                Case 1
                    keySW = Microsoft.Win32.Registry.CurrentUser.CreateSubKey( _
                   "Software\Galvalio Software\20TORI\Set1")
                    keySW.SetValue("1", CardMany(0))
                    keySW.SetValue("2", CardMany(1))
                    keySW.SetValue("3", CardMany(2))
                    keySW.SetValue("4", CardMany(3))
                    keySW.SetValue("5", CardMany(4))
                    keySW.SetValue("6", CardMany(5))
                    keySW.SetValue("7", CardMany(6))
                    keySW.SetValue("8", CardMany(7))
                    keySW.SetValue("9", CardMany(8))
                    keySW.SetValue("S", CardMany(9))
                    keySW.Close()
                Case 2
                    keySW = Microsoft.Win32.Registry.CurrentUser.CreateSubKey( _
                   "Software\Galvalio Software\20TORI\Set2")
                    keySW.SetValue("1", CardMany(0))
                    keySW.SetValue("2", CardMany(1))
                    keySW.SetValue("3", CardMany(2))
                    keySW.SetValue("4", CardMany(3))
                    keySW.SetValue("5", CardMany(4))
                    keySW.SetValue("6", CardMany(5))
                    keySW.SetValue("7", CardMany(6))
                    keySW.SetValue("8", CardMany(7))
                    keySW.SetValue("9", CardMany(8))
                    keySW.SetValue("S", CardMany(9))
                    keySW.Close()
                Case 3
                    keySW = Microsoft.Win32.Registry.CurrentUser.CreateSubKey( _
                   "Software\Galvalio Software\20TORI\Set3")
                    keySW.SetValue("1", CardMany(0))
                    keySW.SetValue("2", CardMany(1))
                    keySW.SetValue("3", CardMany(2))
                    keySW.SetValue("4", CardMany(3))
                    keySW.SetValue("5", CardMany(4))
                    keySW.SetValue("6", CardMany(5))
                    keySW.SetValue("7", CardMany(6))
                    keySW.SetValue("8", CardMany(7))
                    keySW.SetValue("9", CardMany(8))
                    keySW.SetValue("S", CardMany(9))
                    keySW.Close()
            End Select

        Catch
            ' An exception during the registry writes shows this error box. The form still closes,
            ' and CardMany keeps the new counts because it was updated before the Try block.
            MsgBox("レジストリの書き込みに失敗しました。", MsgBoxStyle.Critical _
           , "20TORI--Error")
        End Try


        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without copying OneCard to CardMany, so edits made in this form are discarded.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button4.Click

        WAVE(0)

        Me.Close()

    End Sub

End Class
