Imports System.Reflection
Imports OHBII

''' <summary>One test for each job of the menu, driven through the running program.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartShowsTheRegisterReminderBeforeTheTable()
        ' Start launches the program only on its first call, so the values captured at the
        ' reminder come from that one launch.
        Start()
        ' The cards were not yet built while the reminder was open.
        Assert.False(CardsBuiltBehindReminder)
        Assert.False(RegisteredAtStart)
        ' Each card control's Tag holds its own index, 1 to 52 in order.
        Dim tags = Ui(Function() Enumerable.Range(1, 52).Select(Function(i) CInt(TheCards(i).Tag)).ToArray())
        Assert.Equal(Enumerable.Range(1, 52), tags)
        Assert.Equal("Queen of Hearts", Cards(38).DisplayName)
        Dim shown = Ui(Function() {TableForm.LblNameS.Text, TableForm.LblNameW.Text, TableForm.LblNameN.Text, TableForm.LblNameEast.Text})
        With OHBII.My.Settings
            Assert.Equal({.Sname, .Wname, .NName, .Ename}, shown)
            Assert.False(.Registered)
        End With
        Assert.Contains(" welcome to another round of Oh Hell and Blackout. Press F2 for Blackout or F3 for Oh Hell", StatusAtStart)
    End Sub

    ''' <summary>
    ''' Starts a game from the menu, checks its deal and bids, then plays the hand of the given round
    ''' to its end and returns what the end of the hand showed, seat 1 to 4.
    ''' </summary>
    Private Function PlayAGame(menu As ToolStripMenuItem, round As Integer) As (Tricks As Integer(), Bids As Integer(), Scores As Integer(), Texts As String(), Colors As Color())
        ' Cleared so every call starts from the same flag, whatever an earlier test left.
        Ui(Sub() GameStarted = False)
        ' Click only posts the click, so the test thread goes on while the program deals.
        Click(menu)
        WaitUntil(Function() TableForm.BidBox.Visible)
        Assert.Equal(10, CInt(NumCardsDealt))
        Assert.All({1, 2, 3, 4}, Sub(seat) Assert.Equal(10, Held(seat).Length))
        ' The trump card is the only deck card showing its face; Single fails if none or several
        ' do.
        Dim trump = Ui(Function() Enumerable.Range(1, 52).Single(Function(i) Cards(i).Position = Deck AndAlso TheCards(i).Image Is Cards(i).CardImage))
        Assert.Equal(Cards(trump).IntSuit, Trumps)
        Assert.Equal("Trumps:- " & Cards(trump).Suit, Ui(Function() TableForm.LblTrumps.Text))
        ' Bid picks 1 only when the user deals and the others' bids already total the cards dealt,
        ' so the dealer rule does not refuse it.
        Bid()
        WaitForUsersTurn()
        Assert.All(Ui(Function() {TableForm.LblBidS.Text, TableForm.LblBidW.Text, TableForm.LblBidN.Text, TableForm.LblBidE.Text}),
                   Sub(text) Assert.StartsWith("Bid: ", text))

        ' Leaves this hand unplayed and deals the given round's hand: two cards each for round 9,
        ' one for round 10.
        NextHand(round)
        Bid()
        For trick = 1 To NumCardsDealt
            WaitForUsersTurn()
            ' ClickCard raises the card's protected OnClick through reflection, as a mouse click
            ' would.
            ClickCard(LegalCard())
        Next
        ' While the Hand Over box is open the program waits inside it, so the values read next are
        ' the finished hand's.
        Assert.StartsWith("Hand Over", Shown())
        Dim seats = {1, 2, 3, 4}
        Dim labels = {TableForm.LblHandScoreS, TableForm.LblHandScoreW, TableForm.LblHandScoreN, TableForm.LblHandScoreE}
        Dim hand = Ui(Function() (Tricks:=seats.Select(Function(s) CInt(TricksMade(s))).ToArray(),
                                  Bids:=seats.Select(Function(s) CInt(BidsMade(s))).ToArray(),
                                  Scores:=seats.Select(Function(s) CInt(Score(s))).ToArray(),
                                  Texts:=labels.Select(Function(l) l.Text).ToArray(),
                                  Colors:=labels.Select(Function(l) l.BackColor).ToArray()))
        ' Each trick goes to one seat, so the tricks add up to the cards dealt.
        Assert.Equal(CInt(NumCardsDealt), hand.Tricks.Sum())
        Answer(0)

        ' The next hand of the game is dealt with the cards of the next round
        WaitUntil(Function() TableForm.BidBox.Visible)
        Assert.Equal(round + 1, CInt(NumRoundsPlayed))
        ' After round 9 the next hand holds 10 - 9 = 1 card; after round 10, 10 - 8 = 2.
        Dim nextSize = If(round < 10, 10 - round, round - 8)
        Assert.All({1, 2, 3, 4}, Sub(seat) Assert.Equal(nextSize, Held(seat).Length))
        ' The next deal leaves the totals as the finished hand made them.
        Assert.Equal(hand.Scores, Ui(Function() seats.Select(Function(s) CInt(Score(s))).ToArray()))
        Bid()
        WaitForUsersTurn()
        Return hand
    End Function

    <Fact>
    Public Sub PlayOhHellScoresTricksAndTenForAMadeBid()
        Start()
        ' F3 starts Oh Hell; round 9 plays two cards each.
        Dim hand = PlayAGame(TableForm.PlayF3ToolStripMenuItem, 9)
        Assert.False(OHBII.My.Settings.Blackout)
        Assert.Equal(" You are playing Oh Hell", Ui(Function() TableForm.Text))
        For seat = 0 To 3
            ' Bid 1 and take 1 scores 11; bid 0 and take 1 scores 1.
            Dim expected = hand.Tricks(seat) + If(hand.Tricks(seat) = hand.Bids(seat), 10, 0)
            Assert.Equal(expected, hand.Scores(seat))
            Assert.Equal(CStr(expected), hand.Texts(seat))
        Next
    End Sub

    <Fact>
    Public Sub PlayBlackoutScoresOnlyAMadeBid()
        Start()
        ' F2 starts Blackout; round 10 plays one card each.
        Dim hand = PlayAGame(TableForm.PlayF2ToolStripMenuItem, 10)
        Assert.True(OHBII.My.Settings.Blackout)
        Assert.Equal(" You are playing Blackout", Ui(Function() TableForm.Text))
        For seat = 0 To 3
            Dim made = hand.Tricks(seat) = hand.Bids(seat)
            ' Bid 1 and take 1 scores 11 on a yellow label; a missed bid scores 0 and leaves the
            ' label empty on black.
            Assert.Equal(If(made, hand.Tricks(seat) + 10, 0), hand.Scores(seat))
            Assert.Equal(If(made, CStr(hand.Tricks(seat) + 10), ""), hand.Texts(seat))
            Assert.Equal(If(made, Color.Yellow, Color.Black), hand.Colors(seat))
        Next
    End Sub

    <Fact>
    Public Sub MakeABidRefusesNoNumberTooManyAndTheDealersEvenTotal()
        Start()
        Ui(Sub() GameStarted = True)
        ' The deal moves on from East to the user, and round 10 gives one card, so the user bids
        ' last.
        NextHand(10, lastDealer:=East)
        WaitUntil(Function() TableForm.BidBox.Visible)
        Assert.Equal(Player, Dealer)
        ' The dealer's refused total, for instance 1 - (0 + 1 + 0) = 0.
        Dim even = Ui(Function() NumCardsDealt - (BidsMade(2) + BidsMade(3) + BidsMade(4)))
        Bid("x")
        Assert.StartsWith("No Bid.", Answer(0))
        ' Two is more than the one card dealt.
        Bid("2")
        Assert.Contains("cannot bid more than the number of cards dealt", Answer(0))
        Bid(CStr(even))
        Assert.Contains("makes total bids equal to number of cards dealt", Answer(0))
        Assert.True(Ui(Function() TableForm.BidBox.Visible))
        ' With one card only 0 and 1 remain, so the accepted bid is the one that is not refused.
        Dim accepted = If(even = 0, 1, 0)
        Bid(CStr(accepted))
        WaitUntil(Function() Not TableForm.BidBox.Visible)
        Assert.Equal(accepted, CInt(BidsMade(1)))
        Assert.Equal("Bid: " & accepted & " Tricks made: 0", Ui(Function() TableForm.LblBidS.Text))
        WaitForUsersTurn()
    End Sub

    <Fact>
    Public Sub PlayACardMustFollowTheSuitLed()
        Start()
        Ui(Sub() GameStarted = True)
        ' The user deals, so West leads; round 9 gives two cards each.
        NextHand(9, lastDealer:=East)
        Bid()
        WaitForUsersTurn()
        ' West led; the user is given one card of the suit led and one of another suit
        Dim cardsGiven = Ui(Function()
                                ' Face-down deck cards only, which leaves the face-up trump card
                                ' out; the query runs when read, after the user's cards go back.
                                Dim pack = Enumerable.Range(1, 52).Where(Function(i) Cards(i).Position = Deck AndAlso TheCards(i).Image IsNot Cards(i).CardImage)
                                ' ToArray fixes the user's cards before their positions change
                                ' under the query's filter.
                                For Each i In Enumerable.Range(1, 52).Where(Function(c) Cards(c).Position = Player).ToArray()
                                    Cards(i).Position = Deck
                                Next
                                Dim given = {pack.First(Function(i) Cards(i).IntSuit = CurrentSuit), pack.First(Function(i) Cards(i).IntSuit <> CurrentSuit)}
                                For Each i In given
                                    Cards(i).Position = Player
                                Next
                                Return given
                            End Function)
        ClickCard(cardsGiven(1))
        Assert.StartsWith("You have the suit", Answer(0))
        ' Held lists cards by number, hence the ascending order.
        Assert.Equal(cardsGiven.OrderBy(Function(i) i), Held(Player))
        ' A quick second click, taken while the first card moves, plays nothing
        Ui(Sub()
               ' Both clicks are queued back to back, so the second reaches the program while the
               ' first card moves.
               ClickCard(cardsGiven(0))
               ClickCard(cardsGiven(1))
           End Sub)
        WaitUntil(Function() Cards(cardsGiven(0)).Position <> Player)
        Assert.Contains(" played " & Cards(cardsGiven(0)).DisplayName, Ui(Function() TableForm.StatusArea.Text))
        ' Only the first click played: one card is left, and the hand count agrees.
        Assert.Equal({cardsGiven(1)}, Held(Player))
        Assert.Equal(1, CInt(Ui(Function() NumCardsHand(Player))))
        WaitForUsersTurn()
    End Sub

    <Fact>
    Public Sub ExitDuringAGameAsksFirstAndCancelKeepsPlaying()
        Start()
        Ui(Sub() GameStarted = True)
        Click(TableForm.ExitToolStripMenuItem)
        ' The second button cancels; the table stays open and the game started.
        Assert.StartsWith("Really Exit?", Answer(1))
        Assert.True(Ui(Function() TableForm.Visible))
        Assert.True(GameStarted)
    End Sub

    <Fact>
    Public Sub HelpShowsTheRules()
        Start()
        ' F1 through the form's own key handling, which finds the menu's shortcut
        Post(Sub() GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TableForm, {Windows.Forms.Message.Create(TableForm.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero), Keys.F1}))
        Dim help = Dialog(Of Help1)()
        Dim rules = Ui(Function() help.RTBRules.Text)
        Assert.Equal(OHBII.My.Resources.OHBLRules, rules)
        Assert.Contains("19 hands", rules)
        Assert.True(Ui(Function() help.RTBRules.ReadOnly))
        Press(help.BtnClose)
        ' Waits until the program's thread has left ShowDialog, so the next test does not begin
        ' inside Help.
        WaitUntil(Function() Not InDialog())
    End Sub

    <Fact>
    Public Sub ChangeANameSavesItAndShowsItOnTheTable()
        Start()
        Dim changes = {
            (TableForm.ChangeYourNameToolStripMenuItem, "Sam", TableForm.LblNameS, TableForm.LblGameScoreS),
            (TableForm.ChangeWestNameToolStripMenuItem, "Wendy", TableForm.LblNameW, TableForm.LblGameScoreW),
            (TableForm.ChangeNorthNameToolStripMenuItem, "Nora", TableForm.LblNameN, TableForm.LblGameScoreN),
            (TableForm.ChangeEastNameToolStripMenuItem, "Ed", TableForm.LblNameEast, TableForm.LblGameScoreE)}
        For Each change In changes
            Click(change.Item1)
            ' The InputBox of Visual Basic's run-time library is a plain Form
            WaitUntil(Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible))
            ' Matching the exact type skips the program's own forms, which are subclasses of Form.
            Dim input = Ui(Function() Application.OpenForms.Cast(Of Form)().First(Function(f) f.GetType() Is GetType(Form)))
            Ui(Sub() input.Controls.OfType(Of TextBox)().Single().Text = change.Item2)
            Press(Ui(Function() input.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK")))
            ' The score label, set last, shows the name alone only once the change is made
            WaitUntil(Function() change.Item4.Text = change.Item2)
            Assert.Equal(change.Item2, Ui(Function() change.Item3.Text))
        Next
        ' Reload reads the saved file, so the names were saved, not only set in memory.
        OHBII.My.Settings.Reload()
        With OHBII.My.Settings
            Assert.Equal({"Sam", "Wendy", "Nora", "Ed"}, {.Sname, .Wname, .NName, .Ename})
        End With
    End Sub

    <Fact>
    Public Sub ChangeSpeedSavesFastSlowAndMedium()
        Start()
        ' Menu item, saved value and start of the message, for each speed.
        For Each speed In {(TableForm.SlowToolStripMenuItem, 300, "Slower Speed of Play"),
                           (TableForm.MediumToolStripMenuItem, 150, "Medium Speed of Play"),
                           (TableForm.FastToolStripMenuItem, 50, "Faster Speed of Play")}
            Click(speed.Item1)
            Assert.StartsWith(speed.Item3, Answer(0))
            OHBII.My.Settings.Reload()
            Assert.Equal(speed.Item2, OHBII.My.Settings.Speed)
        Next
        ' A deal keeps the speed chosen
        Ui(Sub() GameStarted = True)
        ' A deal of round 10 must leave Fast's 50 saved.
        NextHand(10)
        Bid()
        WaitForUsersTurn()
        OHBII.My.Settings.Reload()
        Assert.Equal(50, OHBII.My.Settings.Speed)
        ' Medium again, so the speed left saved for later tests is 150.
        Click(TableForm.MediumToolStripMenuItem)
        Answer(0)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitleAndVersion()
        Start()
        Click(TableForm.AboutToolStripMenuItem)
        Dim about = Dialog(Of AboutBox1)()
        Dim info = Ui(Function() OHBII.My.MyProject.Application.Info)
        Assert.Equal(info.Title, Ui(Function() about.LabelProductName.Text))
        Assert.Equal("Version " & info.Version.ToString(), Ui(Function() about.LabelVersion.Text))
        Press(about.OKButton)
        ' Waits until the program's thread is out of ShowDialog.
        WaitUntil(Function() Not InDialog())
    End Sub

    <Fact>
    Public Sub GamesWonRecordNamesEachPlayersWins()
        Start()
        With OHBII.My.Settings
            ' Four different counts tie each name in the message to its own count.
            .NGWS = 1 : .NGWW = 2 : .NGWN = 3 : .NGWE = 4
            Click(TableForm.GamesWonRecordToolStripMenuItem)
            Assert.Equal("Game Statistics: " & .Sname & " you have won games 1 and " & .Wname & " has won 2 and " &
                         .NName & " has won 3 and " & .Ename & " has won 4.", Answer(0))
        End With
    End Sub

    <Fact>
    Public Sub DeleteStatisticsClearsTheCountsOnlyWhenConfirmed()
        Start()
        With OHBII.My.Settings
            .NGWS = 1 : .NGWW = 2 : .NGWN = 3 : .NGWE = 4
            Click(TableForm.DeleteStatisticsToolStripMenuItem)
            ' The second button declines, and the counts stay.
            Assert.StartsWith("Confirm Delete?", Answer(1))
            Assert.Equal({1, 2, 3, 4}, {.NGWS, .NGWW, .NGWN, .NGWE})
            Click(TableForm.DeleteStatisticsToolStripMenuItem)
            Answer(0)
            ' The delete runs on the program's thread, so this waits for North's count to read 0
            ' before reloading.
            WaitUntil(Function() OHBII.My.Settings.NGWN = 0)
            ' Reload shows the zeros were saved.
            .Reload()
            Assert.Equal({0, 0, 0, 0}, {.NGWS, .NGWW, .NGWN, .NGWE})
        End With
    End Sub
End Class
