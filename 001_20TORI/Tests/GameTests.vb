''' <summary>
''' Plays games on the board opened from the start screen, checking the deal, the running sums,
''' takes and the end panel. Each test reaches the board through PlayOnBoard and reads the private
''' CardNumber and GetCard arrays by reflection. Slots 0 to 23 of CardNumber belong to the upper
''' side and 24 to 47 to the lower side. Several tests overwrite CardNumber after the deal to force
''' the sums, and then wait for TimerCom to finish each take. CardMany, ManAndCom and the wait time
''' are shared module state, so the order of settings matters between tests.
''' </summary>
Public Class GameTests

    ''' <summary>
    ''' Against the computer, which plays the upper side, with a 1-second wait that PlayOnBoard
    ''' checks on TimerCom before shortening it.
    ''' </summary>
    <Fact> Sub GameAgainstTheComputerIsDealtPlayedAndEnded()
        ClearRegistry()
        Dim start = StartScreen()
        GetTime(1)
        Assert.Equal(1000, GetTimeRet())
        PlayOnBoard(start,
               Sub(board)
                   Assert.Equal("ｺﾝﾋﾟｭｰﾀ", board.LblNameUp.Text)
                   Assert.Equal("人間", board.LblNameDown.Text)
                   Dim deck = Field(Of Short())(board, "CardNumber")
                   For kind = 0 To 9
                       ' Kind k is dealt as value k + 1, and the special kind as 20, each as many
                       ' times as CardMany gives.
                       Assert.Equal(CInt(CardMany(kind)), deck.Count(Function(v) v = If(kind = 9, 20, kind + 1)))
                   Next
                   Dim taken = Field(Of Short())(board, "GetCard")
                   Dim sums(1) As Integer
                   For slot = 0 To 23
                       Dim before = FaceUp(board, True)
                       Click(Shown(board, False, slot))
                       ' Each human click turns exactly one upper card; the computer's pick is
                       ' found as the one new face-up slot.
                       Dim answered = FaceUp(board, True).Except(before).Single()
                       ' The sums run on across rounds until a take, because untaken cards stay on
                       ' the table.
                       sums(0) += deck(answered)
                       sums(1) += deck(24 + slot)
                       Dim evaluation = "(評価)ｺﾝﾋﾟｭｰﾀ:" & sums(0) & " 人間:" & sums(1)
                       Assert.StartsWith(evaluation, board.StatusBar1.Text)
                       ' TimerCom is running exactly when the status text ends with the
                       ' announcement that a side takes the cards.
                       Assert.Equal(board.StatusBar1.Text.EndsWith("がカードを取ります。"), board.TimerCom.Enabled)
                       If board.TimerCom.Enabled Then
                           ' GetCard index 0 counts the computer's cards and index 1 the human's.
                           Dim side = If(board.StatusBar1.Text.EndsWith("ｺﾝﾋﾟｭｰﾀがカードを取ります。"), 0, 1)
                           Dim cards = FaceUp(board, True).Length + FaceUp(board, False).Length
                           Dim had = taken(side)
                           WaitFor(Function() Not board.TimerCom.Enabled)
                           Assert.Empty(FaceUp(board, True))
                           Assert.Empty(FaceUp(board, False))
                           ' The taker gains every face-up card from both sides, and the table is
                           ' then empty.
                           Assert.Equal(cards, taken(side) - had)
                           ' Each taken card is also shown as a label at Left 896.
                           Assert.Equal(taken(0) + taken(1), board.Controls.OfType(Of Label)().Count(Function(l) l.Left = 896))
                           sums = {0, 0}
                       End If
                   Next
                   Assert.Equal(0, FaceDown(board, True) + FaceDown(board, False))
                   Assert.True(board.GroupBox.Visible)
                   ' Label1 marks a computer win, Label2 a human win and Label3 a draw, and only
                   ' the matching label is visible.
                   Dim result = If(taken(0) > taken(1), board.Label1, If(taken(0) < taken(1), board.Label2, board.Label3))
                   Assert.Equal({result}, {board.Label1, board.Label2, board.Label3, board.Label4, board.Label5}.Where(Function(l) l.Visible))
               End Sub)
    End Sub

    ''' <summary>
    ''' One card of value 1 among 47 of value 20 must leave slot 0 in at least one of three deals.
    ''' Three deals all keeping the 1 in slot 0 would fail the check.
    ''' </summary>
    <Fact> Sub DealShufflesEverySlot()
        'A single 壱の札 among 47 special cards lies in slot 0 before the shuffle.
        CardMany = New Byte() {1, 0, 0, 0, 0, 0, 0, 0, 0, 47}
        Dim firstCards As New List(Of Short)
        For deal = 1 To 3
            Threading.Thread.Sleep(50)
            Dim board As New Form1
            ' The board's load handler is called directly without showing the form. TimerCard is
            ' stopped right after, before slot 0 is read.
            GetType(Form1).GetMethod("Form1_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(board, {Nothing, EventArgs.Empty})
            board.TimerCard.Enabled = False
            firstCards.Add(Field(Of Short())(board, "CardNumber")(0))
        Next
        Assert.Contains(20S, firstCards)
    End Sub

    <Fact> Sub TwoHumansPickOncePerRoundAndTheTwentyRuleDecides()
        ClearRegistry()
        Dim start = StartScreen()
        start.ListBox1.SelectedIndex = 1
        'upper card, lower card, status bar ending for each round; untaken cards stay in the next sum
        Dim rounds = {
            New With {.Up = 1S, .Down = 1S, .Says = "(評価)人間①:1 人間②:1"},
            New With {.Up = 20S, .Down = 1S, .Says = "(評価)人間①:21 人間②:2    人間①がカードを取ります。"},
            New With {.Up = 1S, .Down = 20S, .Says = "(評価)人間①:1 人間②:20    人間②がカードを取ります。"},
            New With {.Up = 20S, .Down = 20S, .Says = "(評価)人間①:20 人間②:20"},
            New With {.Up = 9S, .Down = 1S, .Says = "(評価)人間①:29 人間②:21    人間①がカードを取ります。"},
            New With {.Up = 20S, .Down = 20S, .Says = "(評価)人間①:20 人間②:20"},
            New With {.Up = 1S, .Down = 9S, .Says = "(評価)人間①:21 人間②:29    人間②がカードを取ります。"}}
        PlayOnBoard(start,
            Sub(board)
                Assert.Equal("人間①", board.LblNameUp.Text)
                Assert.Equal("人間②", board.LblNameDown.Text)
                Dim deck = Field(Of Short())(board, "CardNumber")
                For slot = 0 To 23
                    ' The dealt values are replaced before any card is turned; slots past the
                    ' listed rounds get 1.
                    deck(slot) = If(slot < rounds.Length, rounds(slot).Up, 1S)
                    deck(24 + slot) = If(slot < rounds.Length, rounds(slot).Down, 1S)
                Next
                Click(Shown(board, True, 0))
                Click(Shown(board, True, 1))
                ' A second upper click in the same round is ignored, so only slot 0 stays face up.
                Assert.Equal({0}, FaceUp(board, True))
                Click(Shown(board, False, 0))
                Assert.Equal(rounds(0).Says, board.StatusBar1.Text)
                Assert.Equal({0}, FaceUp(board, False))
                For slot = 1 To rounds.Length - 1
                    PlayRound(board, slot)
                    Assert.Equal(rounds(slot).Says, board.StatusBar1.Text)
                Next
                ' The upper side takes 4 cards in round two and 4 in round five, giving 8. The
                ' lower side takes 2 in round three and 4 in the last round, giving 6.
                Assert.Equal({8S, 6S}, Field(Of Short())(board, "GetCard"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Equal 20-versus-1 or 1-versus-20 decks decide the game. Against the computer, Label1 to
    ''' Label3 show the result, including a draw for equal decks, and for two humans Label4 or
    ''' Label5. BtnReturn then replaces the board with a new start screen.
    ''' </summary>
    <Fact> Sub EndPanelShowsTheResultAndLeadsBackToTheStartScreen()
        Dim games = {
            New With {.Computer = True, .Up = 20S, .Down = 1S, .Label = "Label1"},
            New With {.Computer = True, .Up = 1S, .Down = 20S, .Label = "Label2"},
            New With {.Computer = True, .Up = 1S, .Down = 1S, .Label = "Label3"},
            New With {.Computer = False, .Up = 20S, .Down = 1S, .Label = "Label4"},
            New With {.Computer = False, .Up = 1S, .Down = 20S, .Label = "Label5"}}
        For Each game In games
            Dim start = StartScreen()
            start.ListBox1.SelectedIndex = If(game.Computer, 0, 1)
            PlayOnBoard(start,
                Sub(board)
                    Dim deck = Field(Of Short())(board, "CardNumber")
                    For slot = 0 To 23
                        deck(slot) = game.Up
                        deck(24 + slot) = game.Down
                    Next
                    For slot = 0 To 23
                        Assert.False(board.GroupBox.Visible)
                        PlayRound(board, slot)
                    Next
                    Assert.True(board.GroupBox.Visible)
                    Assert.Equal({game.Label}, {board.Label1, board.Label2, board.Label3, board.Label4, board.Label5}.Where(Function(l) l.Visible).Select(Function(l) l.Name))
                    board.BtnReturn.PerformClick()
                    Assert.False(board.Visible)
                End Sub)
            ' Returning opens a new visible FormStart rather than showing the old one again.
            Assert.True(Application.OpenForms.OfType(Of FormStart)().Single(Function(f) f.Visible) IsNot start)
        Next
    End Sub

    <Fact> Sub BoardMenusReturnToTheStartScreenAndShowTheVersion()
        Dim start = StartScreen()
        PlayOnBoard(start,
            Sub(board)
                board.MenuItemInfo.PerformClick()
                Assert.True(Application.OpenForms.OfType(Of FormVersion)().Single().Visible)
                board.MenuItemMenu.PerformClick()
                Assert.False(board.Visible)
            End Sub)
        Dim fresh = Application.OpenForms.OfType(Of FormStart)().Single(Function(f) f.Visible)
        Assert.NotSame(start, fresh)
        ' The new start screen opens on the standard preset, so the counts are standard again.
        Assert.Equal({5, 5, 5, 5, 5, 5, 5, 5, 5, 3}, Counts())
    End Sub
End Class
