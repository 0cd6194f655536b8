Imports OHBII

''' <summary>The rules that the jobs rest on, run on the program's thread.</summary>
Public Class RuleTests

    ''' <summary>Runs a rule on the program's thread with the game's pauses cut to nothing.</summary>
    Private Shared Function Quickly(Of T)(rule As Func(Of T)) As T
        Return Ui(Function()
                      OHBII.My.Settings.Speed = -500
                      Try
                          Return rule()
                      Finally
                          OHBII.My.Settings.Speed = 150
                          OHBII.My.Settings.Save()
                      End Try
                  End Function)
    End Function

    ''' <summary>Puts all cards back in the deck, then gives the cards to the seat, with every hand as long.</summary>
    Private Shared Sub Deal(seat As Integer, trumpSuit As Integer, ParamArray hand As Integer())
        For i = 1 To 52
            Cards(i).Position = Deck
        Next
        For Each i In hand
            Cards(i).Position = seat
        Next
        For i = 1 To 4
            NumCardsHand(i) = hand.Length
        Next
        Trumps = trumpSuit
    End Sub

    <Fact>
    Public Sub TheTrickGoesToTheHighestTrumpElseToTheHighestOfTheSuitLedAceHigh()
        Start()
        ' Trumps, then the cards of West (who leads), North, East and the user, and the card that wins
        For Each trick In {(Clubs, {1, 15, 26, 13}, 26),   ' ace of diamonds led: the higher of two trumps wins
                           (Spades, {28, 27, 39, 2}, 27),  ' hearts led: the ace beats the king
                           (Spades, {5, 9, 38, 26}, 9)}    ' diamonds led: the nine beats the five, other suits lose
            Dim won = Quickly(Function()
                                  GameStarted = False
                                  NumCardsDealt = 10
                                  For seat = 1 To 4
                                      TricksMade(seat) = 0
                                  Next
                                  Trumps = trick.Item1
                                  PlayerStarting = West : PlayerSecond = North : PlayerThird = East : PlayerLast = Player
                                  StartCard = trick.Item2(0) : SecondCard = trick.Item2(1)
                                  ThirdCard = trick.Item2(2) : FourthCard = trick.Item2(3)
                                  CurrentSuit = Cards(StartCard).IntSuit
                                  WhoWon()
                                  Return (Card:=CInt(HighCard), Tricks:=Enumerable.Range(1, 4).Select(Function(s) CInt(TricksMade(s))).ToArray())
                              End Function)
            Assert.Equal(trick.Item3, won.Card)
            Dim winner = {West, North, East, Player}(Array.IndexOf(trick.Item2, trick.Item3))
            Assert.Equal(Enumerable.Range(1, 4).Select(Function(s) If(s = winner, 1, 0)), won.Tricks)
        Next
    End Sub

    <Fact>
    Public Sub ComputerBidsCountHighCardsAndTrumpsAndKeepTheTotalOffTheCardsDealt()
        Start()
        Dim bids = Quickly(Function()
                               Dim made As New List(Of Integer)
                               ' Ace of hearts and king of clubs outside trumps, queen of trumps: 3
                               Deal(West, Spades, 27, 26, 51, 2)
                               made.Add(GetBid(West))
                               ' Five low trumps: 2 and 1 for the length over three and four, 1 for a missing suit
                               Deal(West, Hearts, 28, 29, 30, 31, 32, 2)
                               made.Add(GetBid(West))
                               ' Low cards with a trump among them: 1
                               Deal(West, Diamonds, 2, 16)
                               made.Add(GetBid(West))
                               ' No bid above one while any hand holds a single card
                               Deal(West, Spades, 27, 26, 51, 2)
                               NumCardsHand(North) = 1
                               made.Add(GetBid(West))
                               ' East's 3 would make the three computer bids total the 4 cards dealt
                               Deal(East, Spades, 27, 26, 51, 2)
                               NumCardsDealt = 4 : Dealer = North
                               BidsMade(Player) = 0 : BidsMade(West) = 1 : BidsMade(North) = 0
                               AnnounceBids(East)
                               made.Add(BidsMade(East))
                               ' East deals and bids last: 3 would make all four bids total the 5 cards dealt
                               NumCardsDealt = 5 : Dealer = East
                               BidsMade(Player) = 2 : BidsMade(West) = 0 : BidsMade(North) = 0
                               AnnounceBids(East)
                               made.Add(BidsMade(East))
                               ' East's low cards make 0, and the three computer bids would total the 2 cards dealt: 1
                               Deal(East, Spades, 2, 3)
                               NumCardsDealt = 2 : Dealer = North
                               BidsMade(West) = 1 : BidsMade(North) = 1
                               AnnounceBids(East)
                               made.Add(BidsMade(East))
                               Return made.ToArray()
                           End Function)
        Assert.Equal({3, 4, 1, 1, 2, 2, 1}, bids)
        Assert.Contains("Bid: 1 Tricks made: ", Ui(Function() TableForm.LblBidE.Text))
    End Sub

    <Fact>
    Public Sub AGameDealsTenCardsDownToOneAndBackUpToTen()
        Start()
        Dim rounds = Ui(Function()
                            NumRoundsPlayed = 0
                            Return Enumerable.Range(1, 19).Select(Function(r)
                                                                      NumRounds()
                                                                      Return (Cards:=CInt(NumCardsDealt), Hands:=NumCardsHand.Skip(1).Select(Function(n) CInt(n)).ToArray(), Label:=TableForm.LblRounds.Text)
                                                                  End Function).ToArray()
                        End Function)
        Assert.Equal({10, 9, 8, 7, 6, 5, 4, 3, 2, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, rounds.Select(Function(r) r.Cards))
        Assert.All(rounds, Sub(r) Assert.Equal({r.Cards, r.Cards, r.Cards, r.Cards}, r.Hands))
        Assert.Equal("A 1 card Hand.", rounds(9).Label)
    End Sub

    ''' <summary>
    ''' Scores the 19th hand from tricks, bids and the scores so far for seats 1 to 4, answers each
    ''' message with its first button, "Another" at the end, and plays on to the new game's first card.
    ''' </summary>
    Private Shared Function EndAGame(blackout As Boolean, tricks As Integer(), bids As Integer(), scores As Integer()) As (Titles As String(), Scores As Integer(), Texts As String(), Colors As Color(), Wins As Integer())
        Dim labels = {TableForm.LblHandScoreS, TableForm.LblHandScoreW, TableForm.LblHandScoreN, TableForm.LblHandScoreE}
        Ui(Sub()
               OHBII.My.Settings.Blackout = blackout
               GameStarted = True
               NumRoundsPlayed = 19
               For seat = 1 To 4
                   TricksMade(seat) = tricks(seat - 1) : BidsMade(seat) = bids(seat - 1) : Score(seat) = scores(seat - 1)
                   labels(seat - 1).Text = "" : labels(seat - 1).BackColor = Color.Yellow
               Next
           End Sub)
        Post(AddressOf GetScores)
        Shown()
        Dim hand = Ui(Function() (Scores:=Enumerable.Range(1, 4).Select(Function(s) CInt(Score(s))).ToArray(),
                                  Texts:=labels.Select(Function(l) l.Text).ToArray(),
                                  Colors:=labels.Select(Function(l) l.BackColor).ToArray()))
        Dim titles As New List(Of String)
        Do
            titles.Add(Answer(0).Split(":"c)(0))
        Loop Until titles.Last() = "Game Over"
        ' "Another" starts a new game from its first hand
        Bid()
        WaitForUsersTurn()
        Assert.Equal(1, CInt(NumRoundsPlayed))
        Assert.Equal(10, CInt(NumCardsDealt))
        With OHBII.My.Settings
            Return (titles.ToArray(), hand.Scores, hand.Texts, hand.Colors, {.NGWS, .NGWW, .NGWN, .NGWE})
        End With
    End Function

    <Fact>
    Public Sub TheLastHandEndsTheGameRecordingASoleTopScoreButNotATie()
        Start()
        Dim before = OHBII.My.Settings.NGWS
        ' Oh Hell: a made bid scores the tricks and 10, a missed bid the tricks alone; the user wins alone
        ' while West and North tie below
        Dim won = EndAGame(False, {2, 0, 0, 1}, {2, 1, 1, 3}, {100, 90, 90, 80})
        Assert.Equal({"Hand Over", "Congratulations", "Game Over"}, won.Titles)
        Assert.Equal({112, 90, 90, 81}, won.Scores)
        Assert.Equal({"12", "0", "0", "1"}, won.Texts)
        Assert.Equal(before + 1, won.Wins(0))
        ' Blackout: only a made bid scores; West's missed bid is blacked out and West ties the user
        Dim drawn = EndAGame(True, {1, 2, 2, 0}, {1, 0, 2, 0}, {50, 61, 40, 30})
        Assert.Equal({"Hand Over", "A Draw.", "Game Over"}, drawn.Titles)
        Assert.Equal({61, 61, 52, 40}, drawn.Scores)
        Assert.Equal({"11", "", "12", "10"}, drawn.Texts)
        Assert.Equal({Color.Yellow, Color.Black, Color.Yellow, Color.Yellow}, drawn.Colors)
        Assert.Equal(won.Wins, drawn.Wins)
    End Sub

    <Fact>
    Public Sub ASettingNeverChangedKeepsItsDefaultThroughASave()
        Try
            ' A first start, with no saved file: a speed is chosen and saved, the names are never changed
            For Each saved In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories).Where(Function(f) f.Contains("OHBII.Tests_"))
                IO.File.Delete(saved)
            Next
            With New OHBII.My.MySettings()
                .Speed = 50
                .Save()
            End With
            ' A new instance reads the file afresh
            With New OHBII.My.MySettings()
                Assert.Equal({"Player", "West", "North", "East"}, {.Sname, .Wname, .NName, .Ename})
            End With
        Finally
            OHBII.My.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ComputerPlayersFollowTheSuitLedWhenTheyCan()
        Start()
        ' North led the five of diamonds (or of hearts), spades are trumps and East plays next, with its bid and tricks
        For Each play In {(2, 0, {3, 13, 40, 15}, 13, 5),    ' East wants tricks: the king of diamonds
                          (2, 0, {29, 39, 40, 15}, 39, 31),  ' hearts led: the king of hearts, by value, not card number
                          (1, 1, {3, 13, 40, 15}, 3, 5),     ' East has made its bid: the three of diamonds
                          (2, 0, {40, 15}, 40, 5),           ' East has no diamond and wants tricks: it trumps
                          (2, 0, {14, 28}, 28, 5)}           ' no diamond and no trump: the lowest card, not the ace
            Dim played = Quickly(Function()
                                     GameStarted = True
                                     Deal(East, Spades, play.Item3)
                                     BidsMade(East) = play.Item1 : TricksMade(East) = play.Item2
                                     PlayerStarting = North : PlayerSecond = East : PlayerThird = Player : PlayerLast = West
                                     StartCard = play.Item5 : SecondCard = 0 : ThirdCard = 0 : FourthCard = 0
                                     Cards(StartCard).Position = Discard
                                     CurrentSuit = Cards(StartCard).IntSuit
                                     GetCardsToPlay(East)
                                     Return CInt(SecondCard)
                                 End Function)
            Assert.Equal(play.Item4, played)
        Next
        Assert.Equal(Player, CurrentPlayer)
    End Sub
End Class
