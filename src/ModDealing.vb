' Deals each hand of a trick-taking round on the Table form and animates the card pictures.
' NewGame resets per-hand state and picks or rotates the dealer. It then calls NumRounds,
' CompactDeck, Deal, GetSingleCard for the trump, DeckToLeft and AnnounceSuit in that order before
' bidding starts. Cards(i).Position holds each card's seat (1 South, 2 West, 3 North, 4 East) or
' Deck, and TheCards(i) is its picture, both indexed 1 to 52. The layout counters TopEast,
' TopWest, LeftSouth and LeftNorth grow as cards land and are reset in NewGame, while DelayMS is
' changed around each step and set back to My.Settings.Speed.
Imports System.Media
Module ModDealing

    Public Sub CompactDeck()

        ' The extra 50 lengthens the single PauseIt below, taken while the shuffle sound plays;
        ' the normal delay is put back once the pile is laid.
        DelayMS = My.Settings.Speed + 50
        Dim x As Short = 336
        Dim y As Short = 232
        PlayShuffle()
        PauseIt()
        For i = 1 To 52
            If Cards(i).Position = Deck Then
                TheCards(i).Left = x
                TheCards(i).Top = y
                TheCards(i).BringToFront()
                ' x and y are Short, so each sum is rounded back to a whole number: 336 + 0.75
                ' gives 337 and 232 - 0.75 gives 231, so each undealt card sits one pixel right of
                ' and above the last, forming the pile that DealCards animates from.
                x = x + 0.75
                y = y - 0.75
                TheCards(i).Visible = True
                TheCards(i).BringToFront()
            End If
        Next i
        DelayMS = My.Settings.Speed
        My.Settings.Save()
    End Sub

    Public Sub NumRounds()

        Dim num As String = Nothing

        ' NumRoundsPlayed survives between hands, since NewGame clears it only before the first
        ' hand, so each call moves one step through the schedule below.
        NumRoundsPlayed = NumRoundsPlayed + 1

        ' Hand size falls from 10 at round 1 to 1 at round 10 and climbs back to 10 at round 19;
        ' round 12, for example, deals 3 cards. At 10 cards, 40 of the 52 are dealt, leaving 12
        ' for the trump draw.
        Select Case NumRoundsPlayed
            Case 1, 19
                NumCardsDealt = 10 : num = "10"
            Case 2, 18
                NumCardsDealt = 9 : num = "9"
            Case 3, 17
                NumCardsDealt = 8 : num = "8"
            Case 4, 16
                NumCardsDealt = 7 : num = "7"
            Case 5, 15
                NumCardsDealt = 6 : num = "6"
            Case 6, 14
                NumCardsDealt = 5 : num = "5"
            Case 7, 13
                NumCardsDealt = 4 : num = "4"
            Case 8, 12
                NumCardsDealt = 3 : num = "3"
            Case 9, 11
                NumCardsDealt = 2 : num = "2"
            Case 10
                NumCardsDealt = 1 : num = "1"
        End Select
        ' All four seats start the hand with the same count.
        For i = 1 To 4
            NumCardsHand(i) = NumCardsDealt
        Next i
        Table.LblRounds.Text = "A " + num + " card Hand."
    End Sub
    Private Sub DealCards(ByVal Who As Byte, ByVal TheCard As Short)
        ' Dealing keeps a quick pace of 2 ms a step, whatever the speed of play.
        DelayMS = 2
        ' Position is set before the animation, so the next GetSingleCard call can no longer draw
        ' this card. Each card slides 16 pixels a step toward its seat's side, then snaps to that
        ' seat's running slot.
        Select Case Who
            Case 4 ' East
                Cards(TheCard).Position = 4
                ' A card starting at Left 336 takes 10 steps, reaching 496, before being snapped
                ' to LeftEast, TopEast; TopEast then grows by 20 so East's cards stack downward.
                Do While TheCards(TheCard).Left < 493
                    TheCards(TheCard).Left = TheCards(TheCard).Left + 16
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                Loop
                TheCards(TheCard).Left = LeftEast
                TheCards(TheCard).Top = TopEast
                TheCards(TheCard).Image = My.Resources.CBE
                TheCards(TheCard).BringToFront()
                TopEast = TopEast + 20
            Case 1 ' South
                Cards(TheCard).Position = 1
                Do While TheCards(TheCard).Top < 392
                    ' South's card keeps the back image while moving; SortHand, run at the end of
                    ' Deal, turns South's cards face up.
                    TheCards(TheCard).Image = My.Resources.CBS
                    TheCards(TheCard).Top = TheCards(TheCard).Top + 16
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                Loop
                TheCards(TheCard).Left = LeftSouth
                TheCards(TheCard).Top = TopSouth
                TheCards(TheCard).BringToFront()
                ' South and North spread sideways by 20 per card, East and West downward.
                LeftSouth = LeftSouth + 20
            Case 2 ' West
                Cards(TheCard).Position = 2
                Do While TheCards(TheCard).Left > 153
                    TheCards(TheCard).Left = TheCards(TheCard).Left - 16
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                Loop
                TheCards(TheCard).Left = LeftWest
                TheCards(TheCard).Top = TopWest
                TheCards(TheCard).Image = My.Resources.CBW
                TheCards(TheCard).BringToFront()
                TopWest = TopWest + 20
            Case 3 ' North
                Cards(TheCard).Position = 3
                Do While TheCards(TheCard).Top > 56
                    TheCards(TheCard).Top = TheCards(TheCard).Top - 16
                    TheCards(TheCard).BringToFront()
                    PauseIt()
                Loop
                TheCards(TheCard).Left = LeftNorth
                TheCards(TheCard).Top = TopNorth
                TheCards(TheCard).Image = My.Resources.CBN
                TheCards(TheCard).BringToFront()
                LeftNorth = LeftNorth + 20

        End Select
        PlayCardSound()
    End Sub
    ' Set of subs to deal the next card either for 1 or 4.
    Public Sub Deal()
        ' The four slots start with the seat after the dealer and end with the dealer: for Dealer
        ' 3 the order is 4, 1, 2, 3.
        Dim firstBot, SecondBot, ThirdBot, LastBot As Byte
        Select Case Dealer
            Case 3
                firstBot = 4 : SecondBot = 1 : ThirdBot = 2 : LastBot = 3
            Case 2
                firstBot = 3 : SecondBot = 4 : ThirdBot = 1 : LastBot = 2
            Case 1
                firstBot = 2 : SecondBot = 3 : ThirdBot = 4 : LastBot = 1
            Case 4
                firstBot = 1 : SecondBot = 2 : ThirdBot = 3 : LastBot = 4
        End Select

        ' One card goes to each seat per pass, NumCardsDealt passes in all, so 4 × NumCardsDealt
        ' cards leave the Deck.
        For i = 1 To NumCardsDealt
            DealCards(firstBot, GetSingleCard())
            DealCards(SecondBot, GetSingleCard())
            DealCards(ThirdBot, GetSingleCard())
            DealCards(LastBot, GetSingleCard())
        Next
        SortHand()
    End Sub
    Public Sub SortHandBots(ByVal Who As Byte)
        ' These fixed starts match the values NewGame gives TopEast, TopWest and LeftNorth, so the
        ' bot's cards are re-laid from the first slot and gaps left by cards no longer at that
        ' seat close up; seat 1 has no case here.
        Dim EastOrig As Short = 160
        Dim WestOrig As Short = 160
        Dim NL As Short = 216
        Select Case Who
            Case 4 ' The Out East
                For s = 1 To 52
                    If Cards(s).Position = 4 Then
                        TheCards(s).Left = LeftEast
                        TheCards(s).Top = EastOrig
                        TheCards(s).Image = My.Resources.CBE
                        TheCards(s).BringToFront()
                        TheCards(s).Visible = True
                        EastOrig = EastOrig + 20
                    End If
                Next
            Case 2 ' The Old West
                For s = 1 To 52
                    If Cards(s).Position = 2 Then
                        TheCards(s).Left = LeftWest
                        TheCards(s).Top = WestOrig
                        TheCards(s).Image = My.Resources.CBW
                        TheCards(s).BringToFront()
                        TheCards(s).Visible = True
                        WestOrig = WestOrig + 20
                    End If
                Next s
            Case 3 ' The North!
                For s = 1 To 52
                    If Cards(s).Position = 3 Then
                        TheCards(s).Left = NL
                        TheCards(s).Top = TopNorth
                        TheCards(s).Image = My.Resources.CBN
                        TheCards(s).BringToFront()
                        TheCards(s).Visible = True
                        NL = NL + 20
                    End If
                Next s
        End Select
    End Sub
    Public Sub SortHand()
        ' leftPos steps 60 per card from 80 along the row at TopSouth; ten cards end at Left 620.
        Dim leftPos As Integer = 80
        ' DelayMS is zeroed here and restored at the end, which also puts back the normal speed
        ' after the 2 set by DealCards.
        DelayMS = 0
        With Table
            ' Within each block of 13 indexes (1–13, 14–26, 27–39, 40–52) the block's lowest index
            ' is placed after the other twelve. A South hand holding 1, 5 and 20 is laid as 5 at
            ' Left 80, then 1 at 140, then 20 at 200.
            For i = 2 To 13
                If Cards(i).Position = 1 Then
                    TheCards(i).Image = Cards(i).CardImage
                    TheCards(i).Top = TopSouth
                    TheCards(i).Left = leftPos
                    TheCards(i).BringToFront()
                    leftPos = leftPos + 60
                End If
            Next
            If Cards(1).Position = 1 Then
                TheCards(1).Image = Cards(1).CardImage
                TheCards(1).Top = TopSouth
                TheCards(1).Left = leftPos
                TheCards(1).BringToFront()
                leftPos = leftPos + 60
            End If
            For i = 15 To 26
                If Cards(i).Position = 1 Then
                    TheCards(i).Image = Cards(i).CardImage
                    TheCards(i).Top = TopSouth
                    TheCards(i).Left = leftPos
                    TheCards(i).BringToFront()
                    leftPos = leftPos + 60
                End If
            Next
            If Cards(14).Position = 1 Then
                TheCards(14).Image = Cards(14).CardImage
                TheCards(14).Top = TopSouth
                TheCards(14).Left = leftPos
                TheCards(14).BringToFront()
                leftPos = leftPos + 60
            End If
            For i = 28 To 39
                If Cards(i).Position = 1 Then
                    TheCards(i).Image = Cards(i).CardImage
                    TheCards(i).Top = TopSouth
                    TheCards(i).Left = leftPos
                    TheCards(i).BringToFront()
                    leftPos = leftPos + 60
                End If
            Next
            If Cards(27).Position = 1 Then
                TheCards(27).Image = Cards(27).CardImage
                TheCards(27).Top = TopSouth
                TheCards(27).Left = leftPos
                TheCards(27).BringToFront()
                leftPos = leftPos + 60
            End If
            For i = 41 To 52
                If Cards(i).Position = 1 Then
                    TheCards(i).Image = Cards(i).CardImage
                    TheCards(i).Top = TopSouth
                    TheCards(i).Left = leftPos
                    TheCards(i).BringToFront()
                    leftPos = leftPos + 60
                End If
            Next
            If Cards(40).Position = 1 Then
                TheCards(40).Image = Cards(40).CardImage
                TheCards(40).Top = TopSouth
                TheCards(40).Left = leftPos
                TheCards(40).BringToFront()
                leftPos = leftPos + 60
            End If
        End With
        DelayMS = My.Settings.Speed
        My.Settings.Save()
    End Sub

    Public Sub DeckToLeft()

        ' Undealt cards are re-piled at the top left from 12, 32; NewGame then lays the trump card
        ' at 20, 35 and brings it in front of this pile.
        DelayMS = My.Settings.Speed + 50
        Dim x As Single = 12
        Dim y As Single = 32
        PauseIt()
        For i = 1 To 52
            If Cards(i).Position = Deck Then
                TheCards(i).Left = x
                TheCards(i).Top = y
                TheCards(i).BringToFront()
                ' x and y are Single, so each undealt card sits half a pixel right of and above
                ' the previous one, rounded to whole pixels when placed.
                x = x + 0.5
                y = y - 0.5
                TheCards(i).Visible = True
                TheCards(i).BringToFront()
            End If
        Next i
        DelayMS = My.Settings.Speed

    End Sub

    Public Sub NewGame()
        With Table
            ' These starts match the fixed origins in SortHandBots, and each hand's layout grows
            ' from them in DealCards.
            TopEast = 160 : TopWest = 160 : LeftSouth = 106 : LeftNorth = 216
            ' 0, NoSuit and NoPlayer lie outside the card, suit and seat ranges and mark that
            ' nothing is chosen yet; Cards(0) is never filled, so its Value is 0.
            StartCard = 0 : SecondCard = 0 : ThirdCard = 0 : FourthCard = 0 : CurrentSuit = NoSuit
            .LblTrumps.Text = "Trumps:"
            CurrentPlayer = NoPlayer
            .StatusArea.Clear()
            For i = 1 To 52
                TheCards(i).Image = My.Resources.CBS
                Cards(i).Position = Deck
            Next i
            For i = 1 To 4
                TricksMade(i) = 0 : BidsMade(i) = 0
                NumSuit(i) = 0
            Next
            .LblHandScoreE.Text = ""
            .LblHandScoreE.BackColor = Color.Yellow
            .LblBidE.Text = " No Bid Made"
            .LblHandScoreS.Text = ""
            .LblHandScoreS.BackColor = Color.Yellow
            .LblBidS.Text = " No Bid Made"
            .LblHandScoreW.Text = ""
            .LblHandScoreW.BackColor = Color.Yellow
            .LblBidW.Text = " No Bid Made"
            .LblHandScoreN.Text = ""
            .LblHandScoreN.BackColor = Color.Yellow
            .LblBidN.Text = " No Bid Made"

            ' Scores and the round count are cleared only on the first hand; later calls keep them
            ' so NumRounds moves on to the next hand size.
            If GameStarted = False Then
                For i = 1 To 4
                    Score(i) = 0
                Next i
                NumRoundsPlayed = 0
            End If
            CarryOn = False
            HandOver = False
            HighCard = 0
            PlayerStarting = NoPlayer : PlayerSecond = NoPlayer : PlayerThird = NoPlayer : PlayerLast = NoPlayer
            Trumps = NoSuit : Winning = NoPlayer
            If GameStarted = True Then
                ' Dealing passes to the next seat, 2 to 3 to 4 to 1, the same order Deal uses.
                If Dealer = 2 Then
                    Dealer = 3 : UpdateStatus(My.Settings.NName + " is dealing.", 1)
                ElseIf Dealer = 3 Then
                    Dealer = 4 : UpdateStatus(My.Settings.Ename + " is dealing.", 1)
                ElseIf Dealer = 4 Then
                    Dealer = 1 : UpdateStatus(My.Settings.Sname + " you are dealing.", 1)
                ElseIf Dealer = 1 Then
                    Dealer = 2 : UpdateStatus(My.Settings.Wname + " is dealing.", 1)
                End If
            End If
            If GameStarted = False Then
                Randomize()
                ' Int(Rnd() * 4) gives 0 to 3, and the next line remaps 0 to 4, so each of the
                ' four seats is equally likely to deal first.
                Dealer = Int(Rnd() * 4)
                If Dealer = 0 Then Dealer = 4 ' If Dealer came out as 0 then East deals
                If Dealer = 4 Then UpdateStatus(My.Settings.Ename + " is Dealing.", 1)
                If Dealer = 1 Then UpdateStatus(My.Settings.Sname + " you are Dealing.", 1)
                If Dealer = 2 Then UpdateStatus(My.Settings.Wname + "  is Dealing.", 1)
                If Dealer = 3 Then UpdateStatus(My.Settings.NName + " is Dealing.", 1)
            End If
            GameStarted = True


            ' Order matters: NumRounds sets the NumCardsDealt that Deal reads, CompactDeck lays
            ' the pile the dealt cards slide from, and the trump is drawn only after Deal so it
            ' comes from the undealt cards.
            NumRounds()
            CompactDeck()
            Deal()
            Dim TrumpCard As Short = GetSingleCard()
            ' The trump's suit also becomes the current suit.
            Trumps = Cards(TrumpCard).IntSuit : CurrentSuit = Trumps
            DeckToLeft() : PauseIt()
            TheCards(TrumpCard).Image = Cards(TrumpCard).CardImage
            TheCards(TrumpCard).Left = 20 : TheCards(TrumpCard).Top = 35
            TheCards(TrumpCard).BringToFront()
            PlayCardDown()
            AnnounceSuit() : UpdateStatus(My.Settings.Sname + " now the bidding begins.", 1)
            GetBids()
            ' The seat after the dealer leads, the same seat that got the first card in Deal.
            If Dealer = 2 Then
                PlayerStarting = 3
            ElseIf Dealer = 4 Then
                PlayerStarting = 1
            ElseIf Dealer = 1 Then
                PlayerStarting = 2
            ElseIf Dealer = 3 Then
                PlayerStarting = 4
            End If
            CurrentPlayer = PlayerStarting
            PositionPlayers()
            ' A bot leader plays at once; South, seat 1, instead waits for a click.
            If CurrentPlayer <> 1 Then
                GetCardsToPlay(PlayerStarting)
            Else
                UpdateStatus(My.Settings.Sname + " please click card you wish to play.", 1)
            End If
        End With
    End Sub
    Public Function GetSingleCard() As Short
        ' Draws random indexes until one is still in Deck, so callers need at least one undealt
        ' card, and draws take longer as the pile shrinks: with 12 left, about 52/12, over 4 draws
        ' on average.
        Dim MyCard As Short = 0
        Do
            ' Rnd is seeded by Randomize in SetUpCards and NewGame, not once per draw, and
            ' Int(Rnd() * 52) + 1 gives the indexes 1 to 52, each as likely as the others.
            MyCard = Int(Rnd() * 52) + 1
            If Cards(MyCard).Position = Deck Then
                Return MyCard
            End If
        Loop
    End Function
    Public Sub AnnounceSuit()
        ' IntSuit values 1 to 4 map to Diamonds, Clubs, Hearts and Spades; any other value leaves
        ' the plain "Trumps:" set by NewGame.
        Select Case Trumps
            Case 1
                Table.LblTrumps.Text = "Trumps:- Diamonds"
            Case 4
                Table.LblTrumps.Text = "Trumps:- Spades"
            Case 3
                Table.LblTrumps.Text = "Trumps:- Hearts"
            Case 2
                Table.LblTrumps.Text = "Trumps:- Clubs"
        End Select
    End Sub
End Module
