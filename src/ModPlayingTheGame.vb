''' <summary>
''' Seat 1 is the user and seats 2 to 4 are the computer players. The seat number indexes Score,
''' BidsMade, TricksMade and NumCardsHand.
''' </summary>
Module ModPlayingTheGame
    'Following variable gets the four player playing positions set up according to who starts in rotation
    '      using the Positioning of players
    Public Sub PositionPlayers()
        ' me starting
        If PlayerStarting = 4 Then
            ' Seats follow the order 1, 2, 3, 4 and wrap round, so each later position is the next
            ' seat on. Example: PlayerStarting 3 gives 4, 1 and 2. Any other value leaves the
            ' three positions as they were.
            PlayerSecond = 1
            PlayerThird = 2
            PlayerLast = 3
        ElseIf PlayerStarting = 1 Then
            PlayerSecond = 2
            PlayerThird = 3
            PlayerLast = 4
        ElseIf PlayerStarting = 2 Then
            PlayerSecond = 3
            PlayerThird = 4
            PlayerLast = 1
        ElseIf PlayerStarting = 3 Then
            PlayerSecond = 4
            PlayerThird = 1
            PlayerLast = 2
        End If
    End Sub
Private Sub MoveTable(ByVal WhichCard As Short, ByVal Who As Byte)
        'Move  card controls according to who played them
        If GameStarted = False Then
            'do nothing
        Else
            'add half a second delay to normal delay so user can clear see what happens .
            DelayMS = (My.Settings.Speed + 500)

            Select Case Who
                Case 1
                    'Brings card to the front ready to be moved if this is not done
                    '     then it sometimes flickers as it moves over the last card placed
                    TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                    ' Each seat has its own spot on the table: seat 1 below the centre, seat 3
                    ' above it, and seats 2 and 4 to the left and right at the same height. The
                    ' face image is set just before, so the card shows its face only once it is
                    ' played.
                    TheCards(WhichCard).Left = 328
                    TheCards(WhichCard).Top = 312
                    TheCards(WhichCard).BringToFront()
                    PlayCardSound()
                    PauseIt()
                    SortHand()
                Case 2
                    'Brings card to the front ready to be moved if this is not done
                    '     then it sometimes flickers as it moves over the last card placed
                    TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                    TheCards(WhichCard).Left = 232
                    TheCards(WhichCard).Top = 240
                    TheCards(WhichCard).BringToFront()
                    PlayCardSound()
                    PauseIt()
                    SortHandBots(2)
                Case 3
                    'Brings card to the front ready to be moved if this is not done
                    '     then it sometimes flickers as it moves over the last card placed
                    TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                    TheCards(WhichCard).Left = 328
                    TheCards(WhichCard).Top = 168
                    TheCards(WhichCard).BringToFront()
                    PlayCardSound()
                    PauseIt()
                    SortHandBots(3)
                Case 4
                    'Brings card to the front ready to be moved if this is not done
                    '     then it sometimes flickers as it moves over the last card placed
                    TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                    TheCards(WhichCard).Left = 424
                    TheCards(WhichCard).Top = 240
                    TheCards(WhichCard).BringToFront()
                    PlayCardSound()
                    PauseIt()
                    SortHandBots(4)
            End Select
            ' The extra 500 ms lasts only for this move. DelayMS goes back to Speed once the card
            ' is placed, so later pauses run at normal speed. When GameStarted is False, nothing
            ' moves and DelayMS is left unchanged.
            DelayMS = My.Settings.Speed
        End If
    End Sub
 Public Sub GetScores()
        'Updates the hand and game scores after a hand is over,
        'decides if a player has won and asks if the user
        'wishes to play on or not.
        ' Scoring example: bid 3 and make 3 scores 13, while bid 3 and make 2 scores 2 in the
        ' normal game and nothing in blackout. Score holds the running game totals, and the hand
        ' labels show this hand only.
        If My.Settings.Blackout = False Then
            'normal game
            'A player who makes exactly the tricks bid scores 10 more than the tricks made,
            '    otherwise the tricks made are scored.
            If TricksMade(1) = BidsMade(1) Then
                Score(1) += (TricksMade(1) + 10)
                Table.LblHandScoreS.Text = (TricksMade(1) + 10)
            Else
                Score(1) += TricksMade(1)
                Table.LblHandScoreS.Text = TricksMade(1)
            End If
            Table.LblGameScoreS.Text = My.Settings.Sname & " :" & Score(1)
            If TricksMade(2) = BidsMade(2) Then
                Score(2) += (TricksMade(2) + 10)
                Table.LblHandScoreW.Text = (TricksMade(2) + 10)
            Else
                Score(2) += TricksMade(2)
                Table.LblHandScoreW.Text = (TricksMade(2))
            End If

            Table.LblGameScoreW.Text = My.Settings.Wname & " : " & Score(2)
            If TricksMade(3) = BidsMade(3) Then
                Score(3) += (TricksMade(3) + 10)
                Table.LblHandScoreN.Text = (TricksMade(3) + 10)
            Else
                Score(3) += TricksMade(3)
                Table.LblHandScoreN.Text = (TricksMade(3))

            End If
            Table.LblGameScoreN.Text = My.Settings.NName & "  : " & Score(3)
            If TricksMade(4) = BidsMade(4) Then
                Score(4) += (TricksMade(4) + 10)
                Table.LblHandScoreE.Text = (TricksMade(4) + 10)

            Else
                Score(4) += TricksMade(4)
                Table.LblHandScoreE.Text = (TricksMade(4))

            End If
            Table.LblGameScoreE.Text = My.Settings.Ename & "  :  " & Score(4)
        Else
            'Blackout game: only a player who makes the bid scores,
            'any other player's hand score is blacked out.
            If TricksMade(1) = BidsMade(1) Then
                Score(1) += (TricksMade(1) + 10)
                Table.LblHandScoreS.Text = (TricksMade(1) + 10)
            Else
                ' A missed bid adds nothing in this mode. Only the label colour changes here; its
                ' text and Score stay as they were.
                Table.LblHandScoreS.BackColor = Color.Black
            End If
            Table.LblGameScoreS.Text = My.Settings.Sname & " :" & Score(1)
            If TricksMade(2) = BidsMade(2) Then
                Score(2) += (TricksMade(2) + 10)
                Table.LblHandScoreW.Text = (TricksMade(2) + 10)
            Else
                Table.LblHandScoreW.BackColor = Color.Black
            End If

            Table.LblGameScoreW.Text = My.Settings.Wname & " : " & Score(2)
            If TricksMade(3) = BidsMade(3) Then
                Score(3) += (TricksMade(3) + 10)
                Table.LblHandScoreN.Text = (TricksMade(3) + 10)
            Else
                Table.LblHandScoreN.BackColor = Color.Black

            End If
            Table.LblGameScoreN.Text = My.Settings.NName & "  : " & Score(3)
            If TricksMade(4) = BidsMade(4) Then
                Score(4) += (TricksMade(4) + 10)
                Table.LblHandScoreE.Text = (TricksMade(4) + 10)

            Else
                Table.LblHandScoreE.BackColor = Color.Black

            End If
            Table.LblGameScoreE.Text = My.Settings.Ename & " :  " & Score(4)
        End If

        Result = MBox("The hand is over and you can see current scores " & _
                            "at top right hand of the screen", "Right", "", "", 1, "Hand Over")

        ' The game lasts 19 hands. NumRoundsPlayed is read here but not advanced.
        If NumRoundsPlayed = 19 Then
            GameStarted = False
            ' A win is recorded only for a score strictly above all three others. At most one of
            ' these four blocks can run, and a shared top score records nothing.
            If Score(1) > Score(2) And Score(1) > Score(3) And Score(1) > Score(4) Then
                My.Settings.NGWS += 1
                My.Settings.Save()
                Result = MBox("Well done " & My.Settings.Sname & " you won that " & _
                            "game and it has been recorded in the statistics. See Menu.", _
                              "Right", "", "", 1, "Congratulations")
            End If
            If Score(2) > Score(1) And Score(2) > Score(3) And Score(2) > Score(4) Then
                My.Settings.NGWW += 1
                My.Settings.Save()
                Result = MBox("Unfortunately " & My.Settings.Wname & " won that " & _
                            "game and it has been recorded in the statistics. See Menu.", _
                             "Right", "", "", 1, "Congratulations")
            End If
            If Score(3) > Score(1) And Score(3) > Score(2) And Score(3) > Score(4) Then
                My.Settings.NGWN += 1
                My.Settings.Save()
                Result = MBox("Unfortunately " & My.Settings.NName & " won that " & _
                            "game and it has been recorded in the statistics. See Menu.", _
                              "Right", "", "", 1, "Congratulations")
            End If
            If Score(4) > Score(1) And Score(4) > Score(2) And Score(4) > Score(3) Then
                My.Settings.NGWE += 1
                My.Settings.Save()
                Result = MBox("Unfortunately " & My.Settings.Ename & " won that " & _
                            "game and it has been recorded in the statistics. See Menu.", _
                              "Right", "", "", 1, "Congratulations")
            End If
            ' A draw is a top score that two or more players share; a tie below the top leaves the
            ' win above as it is.
            Dim Top As Short = Math.Max(Math.Max(Score(1), Score(2)), Math.Max(Score(3), Score(4)))
            If Score(1) = Top And (Score(1) = Score(2) Or Score(1) = Score(3) Or Score(1) = Score(4)) Then
                Result = MBox("Unfortunately " & My.Settings.Sname & " that " & _
                               "game was drawn so nothing " & _
                            "will be added to the statistics.", _
                              "Right", "", "", 1, "A Draw.")
            End If
            If Score(2) = Top And (Score(2) = Score(4) Or Score(2) = Score(3)) Then
                Result = MBox("Unfortunately " & My.Settings.Sname & " that " & _
                               "game was drawn so nothing " & _
                            "will be added to the statistics.", _
                              "Right", "", "", 1, "A Draw.")
            End If
            If Score(3) = Top And Score(3) = Score(4) Then
                Result = MBox("Unfortunately " & My.Settings.Sname & " that " & _
                               "game was drawn so nothing " & _
                            "will be added to the statistics.", _
                              "Right", "", "", 1, "A Draw.")
            End If

            Result = MBox(My.Settings.Sname & " This game is over do you wish to play " & _
                              "another game or exit", "Another", "Exit", "", 1, "Game Over")
            ' Message is read as the reply to the MBox just shown: 0 starts another game, and
            ' anything else exits.
            If Message = 0 Then
                NewGame()
            Else
                Application.Exit()
                ' this line does the work of closing down the game.
                Table = Nothing   'releases  handles
                End
            End If
        Else
            'carry on with the game having completed a further 1/19 of the game
            NewGame()
        End If
    End Sub
Public Sub MoveCardsWinner()
        'Central area cleared ready for new move, by the winner of the last trick
        DelayMS = My.Settings.Speed + 300
        ' The four trick cards are turned face down and stacked at the centre one at a time. They
        ' are then hidden together and replaced by the single Fake card, so WhoThrew animates one
        ' control instead of four. DelayMS is raised by 300 for these pauses and set back to Speed
        ' at the end.
        TheCards(StartCard).Image = My.Resources.CBS
        TheCards(StartCard).Location = New Point(328, 237)
        PauseIt()
        TheCards(SecondCard).Image = My.Resources.CBS
        TheCards(SecondCard).Location = New Point(328, 237)
        PauseIt()
        TheCards(ThirdCard).Image = My.Resources.CBS
        TheCards(ThirdCard).Location = New Point(328, 237)
        PauseIt()
        TheCards(FourthCard).Image = My.Resources.CBS
        TheCards(FourthCard).Location = New Point(328, 237)
        PauseIt()
        TheCards(StartCard).Visible = False
        TheCards(SecondCard).Visible = False
        TheCards(ThirdCard).Visible = False
        TheCards(FourthCard).Visible = False
        Table.Fake.Location = New Point(328, 237)
        Table.Fake.Visible = True
        PauseIt()
        DelayMS = My.Settings.Speed
    End Sub
Public Sub WhoThrew()
        'Moves the trick to whichever player has thrown the highest card
        'and works out which player should be next to throw a card
        Select Case True
            'Determine who threw it
            Case StartCard = HighCard
                ' Winning holds a seat number from 1 to 4. It indexes TricksMade and chooses the
                ' labels and animation below.
                Winning = PlayerStarting
            Case SecondCard = HighCard
                Winning = PlayerSecond
            Case ThirdCard = HighCard
                Winning = PlayerThird
            Case FourthCard = HighCard
                Winning = PlayerLast
        End Select
        'AWARD WINNER OF THE LAST TRICK a TRICK
        TricksMade(Winning) += 1

        DelayMS = 2
        Select Case Winning
            Case 2
                Table.LblBidW.Text = "Bid: " & BidsMade(2) & " Tricks made: " & TricksMade(2)
                UpdateStatus(My.Settings.Wname & " won that trick and will now lead a card.", 1)
                MoveCardsWinner()
                ' The face-down card moves 16 pixels every 50 ms from the centre at (328, 237).
                ' Here that takes 12 steps and ends at Left 136.
                While Table.Fake.Left > 140
                    DelayMS = 50
                    Table.Fake.Left -= 16
                    Table.Fake.BringToFront()
                    PauseIt()
                End While
                Table.Fake.Visible = False
                DelayMS = My.Settings.Speed
            Case 3
                Table.LblBidN.Text = "Bid: " & BidsMade(3) & " Tricks made: " & TricksMade(3)
                UpdateStatus(My.Settings.NName & " won that trick and will now lead a card.", 1)
                MoveCardsWinner()
                ' 12 steps upward from Top 237, ending at Top 45.
                While Table.Fake.Top > 50
                    DelayMS = 50
                    Table.Fake.Top -= 16
                    Table.Fake.BringToFront()
                    PauseIt()
                End While
                Table.Fake.Visible = False
                DelayMS = My.Settings.Speed
            Case 4
                Table.LblBidE.Text = "Bid: " & BidsMade(4) & " Tricks made: " & TricksMade(4)
                UpdateStatus(My.Settings.Ename & " won that trick and will now lead a card.", 1)

                MoveCardsWinner()
                ' 13 steps to the right from Left 328, ending at Left 536.
                While Table.Fake.Left < 530
                    DelayMS = 50
                    Table.Fake.Left += 16
                    Table.Fake.BringToFront()
                    PauseIt()
                End While 'moves card over to E
                Table.Fake.Visible = False
                DelayMS = My.Settings.Speed
            Case 1
                Table.LblBidS.Text = "Bid: " & BidsMade(1) & " Tricks made: " & TricksMade(1)

                UpdateStatus(My.Settings.Sname & " won that trick and will now lead a card.", 1)

                MoveCardsWinner()


                ' 14 steps downward from Top 237, ending at Top 461.
                While Table.Fake.Top < 450
                    DelayMS = 50
                    Table.Fake.Top += 16
                    Table.Fake.BringToFront()
                    PauseIt()
                End While 'moves card over to S
                Table.Fake.Visible = False
                DelayMS = My.Settings.Speed

        End Select
        DelayMS = My.Settings.Speed
        ' Position 0 takes the four cards out of every hand, since hand scans match Position = Who
        ' for seats 1 to 4. The trick variables go back to 0 so the next trick cannot match a card
        ' from this one.
        Cards(StartCard).Position = Deck
        Cards(SecondCard).Position = Deck
        Cards(ThirdCard).Position = Deck
        Cards(FourthCard).Position = Deck
        StartCard = 0
        SecondCard = 0
        ThirdCard = 0
        FourthCard = 0
        CarryOn = False
        ' Each trick takes one card from each of the four hands, so the tricks won add up to
        ' NumCardsDealt exactly when every hand is empty. HandOver is only set here and is not
        ' cleared in this routine.
        If NumCardsDealt = TricksMade(1) + TricksMade(2) + TricksMade(3) + TricksMade(4) Then
            HandOver = True
        End If
        If HandOver = False Then
            PlayerStarting = Winning

            PositionPlayers()
            CurrentPlayer = Winning
            If Winning <> 1 Then
                GetCardsToPlay(CurrentPlayer)
            Else
                UpdateStatus(My.Settings.Sname & " please click on card you wish to play.", 1)

                CarryOn = False
                ' With the user to lead, this loop keeps processing window messages until CarryOn
                ' turns True. CarryOn is cleared just before, so a value left from an earlier turn
                ' cannot end the wait at once.
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop Until CarryOn = True
                CarryOn = False
            End If
        Else
            'hand is over so write result to screen 

            GetScores()
        End If
    End Sub
''' <summary>
''' Cards are numbered 1 to 52 in four blocks of 13, and Trumps and CurrentSuit each pick a block:
''' value k covers (k - 1) * 13 + 1 to k * 13. The first number of a block outranks the rest of it,
''' and the others rank from the top of the block down. The trump block is searched first, and the
''' led block is only reached when the trick holds no trump. Example: with Trumps = 2, a trick of 5,
''' 20, 30 and 26 is won by 26, and with 14 in place of 30 it is won by 14. If no card matches at
''' all, WhoThrew is never called, so no trick is awarded and play does not go on from here.
''' </summary>
Public Sub WhoWon()
        'Reset the highest Card in anycase 
        'this module determines the highest card on the table and should be followed by 
        'moving the card to that player who won the hand.
        Dim TrumpsClub As Integer
        Dim TrumpsDiamond As Integer
        Dim TrumpsHeart As Integer
        Dim TrumpsSpade As Integer
        Dim LedClub As Integer
        Dim LedDiamond As Integer
        Dim LedHeart As Integer
        Dim LedSpade As Integer

        HighCard = 0
        Winning = 0    'reset winning 
        'makes the if statements very short and easier to code and improves
        'performance as they no longer run through all waiting statements if 
        'a match is found. Updated to ignore other elses once one is found.
        If Trumps = Diamonds Then
            ' all diamonds are trumped.
            If StartCard = 1 Or SecondCard = 1 Or ThirdCard = 1 Or FourthCard = 1 Then
                HighCard = 1
                WhoThrew()
                Exit Sub
            End If
            If (StartCard >= 2 And StartCard <= 13) Or (SecondCard >= 2 _
                    And SecondCard <= 13) Or (ThirdCard >= 2 And ThirdCard <= 13) Or _
                    (FourthCard >= 2 And FourthCard <= 13) Then
                For TrumpsDiamond = 13 To 2 Step -1
                    If StartCard = TrumpsDiamond Or SecondCard = _
                            TrumpsDiamond Or ThirdCard = TrumpsDiamond Or FourthCard = TrumpsDiamond Then
                        HighCard = TrumpsDiamond
                        WhoThrew()
                        Exit Sub
                    End If
                Next
            End If

        End If
        If Trumps = Clubs Then
            'all clubs trumped
            If StartCard = 14 Or SecondCard = 14 Or ThirdCard = 14 Or FourthCard = 14 Then
                HighCard = 14
                WhoThrew()
                Exit Sub
            End If
            If (StartCard >= 15 And StartCard <= 26) Or (SecondCard >= 15 _
                    And SecondCard <= 26) Or (ThirdCard >= 15 And ThirdCard <= 26) Or _
                    (FourthCard >= 15 And FourthCard <= 26) Then
                For TrumpsClub = 26 To 15 Step -1
                    If StartCard = TrumpsClub Or SecondCard = TrumpsClub _
                                                Or ThirdCard = TrumpsClub Or FourthCard = TrumpsClub Then
                        HighCard = TrumpsClub
                        WhoThrew()
                        Exit Sub
                    End If
                Next
            End If
        End If
        If Trumps = Hearts Then
            'all hearts trumped
            If StartCard = 27 Or SecondCard = 27 Or ThirdCard = 27 Or FourthCard = 27 Then
                HighCard = 27
                WhoThrew()
                Exit Sub
            End If
            If (StartCard >= 28 And StartCard <= 39) Or (SecondCard >= 28 _
                    And SecondCard <= 39) Or (ThirdCard >= 28 And ThirdCard <= 39) Or _
                    (FourthCard >= 28 And FourthCard <= 39) Then
                For TrumpsHeart = 39 To 28 Step -1
                    If StartCard = TrumpsHeart Or SecondCard = TrumpsHeart Or ThirdCard = TrumpsHeart Or FourthCard = TrumpsHeart Then
                        HighCard = TrumpsHeart
                        WhoThrew()
                        Exit Sub
                    End If

                Next
            End If
        End If
        If Trumps = Spades Then
            'all spades trumped
            If StartCard = 40 Or SecondCard = 40 Or ThirdCard = 40 Or FourthCard = 40 Then
                HighCard = 40
                WhoThrew()
                Exit Sub
            End If
            If (StartCard >= 41 And StartCard <= 52) Or (SecondCard >= 41 _
                    And SecondCard <= 52) Or (ThirdCard >= 41 And ThirdCard <= 52) Or _
                    (FourthCard >= 41 And FourthCard <= 52) Then
                For TrumpsSpade = 52 To 41 Step -1
                    If StartCard = TrumpsSpade Or SecondCard = TrumpsSpade Or ThirdCard = TrumpsSpade Or FourthCard = TrumpsSpade Then
                        HighCard = TrumpsSpade
                        WhoThrew()
                        Exit Sub
                    End If

                Next
            End If
        End If
        If CurrentSuit = Diamonds Then
            'No trump played so the highest card of the suit led wins
            If StartCard = 1 Or SecondCard = 1 Or ThirdCard = 1 Or FourthCard = 1 Then
                HighCard = 1
                WhoThrew()
                Exit Sub
            End If
            For LedDiamond = 13 To 2 Step -1
                'target card is the highest Diamond
                If StartCard = LedDiamond Or SecondCard = LedDiamond Or ThirdCard = LedDiamond _
                            Or FourthCard = LedDiamond Then
                    HighCard = LedDiamond
                    WhoThrew()
                    Exit Sub
                End If
            Next
        End If
        If CurrentSuit = Clubs Then
            'No trump played so the highest card of the suit led wins
            If StartCard = 14 Or SecondCard = 14 Or ThirdCard = 14 Or FourthCard = 14 Then
                HighCard = 14
                WhoThrew()
                Exit Sub
            End If
            For LedClub = 26 To 15 Step -1
                'target card is the highest Club
                If StartCard = LedClub Or SecondCard = LedClub Or ThirdCard _
                    = LedClub Or FourthCard = LedClub Then
                    HighCard = LedClub
                    WhoThrew()
                    Exit Sub
                End If
            Next
        End If
        If CurrentSuit = Hearts Then

            'No trump played so the highest card of the suit led wins
            If StartCard = 27 Or SecondCard = 27 Or ThirdCard = 27 Or FourthCard = 27 Then
                HighCard = 27
                WhoThrew()
                Exit Sub
            End If
            For LedHeart = 39 To 28 Step -1
                'target card is the highest Heart
                If (StartCard = LedHeart) Or (SecondCard = LedHeart) Or (ThirdCard _
                        = LedHeart) Or (FourthCard = LedHeart) Then
                    HighCard = LedHeart
                    WhoThrew()
                    Exit Sub
                End If
            Next

        End If
        If CurrentSuit = Spades Then
            'Trump Not active but first card is a Spade which suit must Spades  and . 
            '       card picked up is a Spade so see if it is the highest
            If StartCard = 40 Or SecondCard = 40 Or ThirdCard = 40 Or FourthCard = 40 Then
                HighCard = 40
                WhoThrew()
                Exit Sub
            End If
            For LedSpade = 52 To 41 Step -1
                'target card is the highest Spade
                If StartCard = LedSpade Or SecondCard = LedSpade Or ThirdCard _
                    = LedSpade Or FourthCard = LedSpade Then
                    HighCard = LedSpade
                    WhoThrew()
                    Exit Sub
                End If

            Next
        End If
        'Should not get here but in unforseen circumstances well just
        'slow screen movement down a bit.
        DelayMS = 150
    End Sub
Public Sub SetUpMove(ByVal Who As Byte, ByVal WhichCard As Short)
        'Moves the card played to the table, records it and passes
        'the turn on to the next player, or works out who won the trick
        'once the fourth card is played.
        '
        'always move the card played!!
        If GameStarted = False Then
            Exit Sub
        End If
        ' Nobody is to play while the card moves and the trick is taken, so card_Click ignores a
        ' second click; the rotation below or WhoWon names the next player.
        CurrentPlayer = NoPlayer
        ' NumCardsHand must drop before the next player is asked, because GetCardsToPlay uses a
        ' count of 1 to play the last card directly.
        NumCardsHand(Who) -= 1
        ' Position 5 marks a card as on the table. It no longer matches any seat in the Position =
        ' Who scans, so it cannot be chosen again.
        Cards(WhichCard).Position = Discard

        Cards(WhichCard).CardPlayed = True
        Select Case Who
            Case 1
                UpdateStatus(My.Settings.Sname & " played " &
                                     Cards(WhichCard).DisplayName, 1)
            Case 2
                UpdateStatus(My.Settings.Wname & " played " &
                                     Cards(WhichCard).DisplayName, 1)
            Case 3
                UpdateStatus(My.Settings.NName & " played " &
                                     Cards(WhichCard).DisplayName, 1)
            Case 4
                UpdateStatus(My.Settings.Ename & " played " &
                                     Cards(WhichCard).DisplayName, 1)
        End Select
        MoveTable(WhichCard, Who)
        'Uses positions established earlier to determine which card of the trick
        '      this is. The player who played the first card sets the suit.

        If PlayerStarting = Who Then
            'Who started so determine which suit they played.
            StartCard = WhichCard
            ' Only the led card sets CurrentSuit. The other three cards of the trick are judged
            ' against it in WhoWon.
            CurrentSuit = Cards(StartCard).IntSuit
        ElseIf PlayerSecond = Who Then
            SecondCard = WhichCard
        ElseIf PlayerThird = Who Then
            ThirdCard = WhichCard
        Else
            ' The fourth card ends the trick. WhoWon picks the winner, who leads next, so the
            ' rotation below must not run for this card.
            FourthCard = WhichCard
            'Run move to work out who won, pick up trick and begin next hand
            WhoWon()
            Exit Sub
        End If
        'next player in rotation

        If Who = 4 Then
            ' Seats take turns in the order 1, 2, 3, 4 and then back to 1, matching
            ' PositionPlayers.
            CurrentPlayer = 1
        ElseIf Who = 1 Then
            CurrentPlayer = 2
        ElseIf Who = 2 Then
            CurrentPlayer = 3
        ElseIf Who = 3 Then
            CurrentPlayer = 4
        End If
        ' No card is chosen for seat 1 here. Only the prompt is shown, and play waits for the
        ' user.
        If CurrentPlayer <> 1 Then
            GetCardsToPlay(CurrentPlayer)
        Else
            UpdateStatus(My.Settings.Sname & " please click on card you wish to play.", 1)
        End If
    End Sub
''' <summary>
''' Every value test ends the loop, so this returns the lowest-numbered card held by Who outside the
''' trump suit whose Value is 1 to 13. It returns 0 when there is no such card.
''' </summary>
Private Function HighestInHandNT(ByVal Who As Byte) As Short
        Dim HighestC As Short = Nothing
        Dim count As Short
        'Fixed order finds highest in hand by short circuiting to 
        '   speed up detection of the next card to move to table
        'Only cards outside the trump suit are considered.

        For count = 1 To 52
            If Cards(count).Position = Who And Cards(count).IntSuit <> Trumps Then
                'aces if exist are played first
                If Cards(count).Value = 1 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 13 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 12 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 11 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 10 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 9 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 8 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 7 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 6 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 5 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 4 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 3 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 2 Then
                    HighestC = count
                    Exit For
                End If
            End If
        Next
        Return HighestC
    End Function
''' <summary>
''' Every value test ends the loop, so this returns the lowest-numbered card held by Who whose Value
''' is 1 to 13, or 0 when Who holds none.
''' </summary>
Private Function HighestInHand(ByVal Who As Byte) As Short
        Dim HighestC As Short = Nothing
        Dim count As Short
        'Fixed order finds highest in hand by short circuiting to 
        '   speed up detection of the next card to move to table

        For count = 1 To 52

            If Cards(count).Position = Who Then
                'ACES IF EXIST ARE PLAYED FIRST 
                If Cards(count).Value = 1 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 13 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 12 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 11 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 10 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 9 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 8 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 7 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 6 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 5 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 4 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 3 Then
                    HighestC = count
                    Exit For
                ElseIf Cards(count).Value = 2 Then
                    HighestC = count
                    Exit For
                End If
            End If
        Next
        Return HighestC
    End Function
''' <summary>
''' Returns the lowest card held by Who, the Ace counting above the King, and the lowest-numbered
''' card of that value. It returns 0 only when the hand is empty.
''' </summary>
Private Function LowestInHand(ByVal Who As Byte) As Short
        Dim LowestC As Short = Nothing
        Dim count As Short
        'Find lowest in Hand this function should always return a card.
        ' Each value, from 2 up to the King and then the Ace, is looked for in the whole hand.
        For Each Target As Short In {2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 1}
        For count = 1 To 52

            If Cards(count).Position = Who And Cards(count).Value = Target Then

                If Cards(count).Value = 2 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 3 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 4 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 5 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 6 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 7 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 8 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 9 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 10 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 11 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 12 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 13 Then
                    LowestC = count
                    Exit For
                ElseIf Cards(count).Value = 1 Then
                    LowestC = count
                    Exit For
                End If
            End If
        Next
        If LowestC <> 0 Then Exit For
        Next
        Return LowestC
    End Function
''' <summary>
''' Returns the first card of TheSuit held by Who, by card number, whose Value is not 1. Failing
''' that, it returns the held card of TheSuit with Value 1. If Who holds nothing of TheSuit, the
''' starting value 5 comes back, so it should only be called for a suit the player holds.
''' </summary>
Private Function LowestCardSuit(ByVal Who As Byte, ByVal TheSuit As Byte)

        Dim LowestC As Object = 5
        Dim count As Short
        Dim TargetC As Short
        'Returns the first card of the suit in the player's hand
        ' which is not an Ace, or the Ace if only that remains
        For count = 1 To 52
            If Cards(count).IntSuit = TheSuit Then
                If Cards(count).Position = Who And Cards(count).Value <> 1 Then
                    LowestC = count
                    Return LowestC
                End If
            End If
        Next
        TargetC = 1
        Do
            'most likely to be reached after a few rounds of playing the game
            If Cards(TargetC).IntSuit = TheSuit Then
                If Cards(TargetC).Position = Who Then
                    LowestC = TargetC
                    Exit Do   'only an ace remains in Player's hand of the said suit
                End If
            End If
            TargetC += 1

        Loop Until TargetC > 52
        Return LowestC

    End Function
''' <summary>
''' Every SetUpMove call goes on to the next player's turn, and after the fourth card into WhoWon
''' and the next trick, so a whole hand runs as calls nested inside the first one. When SetUpMove
''' returns, the card has been played and the game has moved on. That is why each call here is
''' followed at once by GoTo or Exit For: a second SetUpMove in the same pass would play another
''' card for the same player.
''' </summary>
Public Sub GetCardsToPlay(ByVal Who As Byte)
        'Chooses the card to play for the computer players 2, 3 and 4.
        'Every player must follow the suit led if possible, otherwise
        'a trump or another card may be played according to the rules.
        '
        'always move the card played!!!!
        Dim CanFollowSuit As Boolean = False         'can the player follow suit
        Dim BidNothing As Boolean = False                 'did the player bid no tricks
        Dim ReachedBid As Boolean = False                 'has the player reached his bid 
        Dim CardToPlay As Short

        'MUST GATHER INFORMATION DETERMINE PLAYER IS BID TAKER OR BIDDING NOTHING
        '      AND DETERMINE MY PLAYER SUITS AGAINST CURRENT LINE OF SUIT 

        If BidsMade(Who) = 0 Then BidNothing = True    'player bid no tricks
        ' A player who bid 0 starts with both flags set, since TricksMade is then 0. ReachedBid
        ' holds exactly while the tricks made equal the bid, and both flags are worked out afresh
        ' on every call.
        If BidsMade(Who) = TricksMade(Who) Then ReachedBid = True  'player has made the bid
        'There is only one card to the player so play it
        If NumCardsHand(Who) = 1 Then
            ' With one card left the choice is forced. This relies on NumCardsHand matching the
            ' cards the hand really holds.
            Dim count As Integer
            For count = 1 To 52
                'Locate only card in players hand and play it as direction is pointless
                If Cards(count).Position = Who Then
                    CardToPlay = count
                    SetUpMove(Who, CardToPlay)
                    GoTo endit
                End If
            Next
        End If
        If PlayerStarting = Who Then
            'player starts so plays according to circumstances and sets the suit
            If BidNothing = False And ReachedBid = False Then
                Dim count As Integer
                'BidNothing or ReachedBid knocks this out.

                For count = 1 To 52
                    'This allows Aces to be thrown early in any game
                    If Cards(count).Position = Who Then
                        ' A player still short of the bid leads the first ace found by card
                        ' number. With no ace, it falls through to the lowest lead below.
                        If Cards(count).Value = 1 Then
                            CardToPlay = count
                            SetUpMove(Who, CardToPlay)
                            GoTo endit
                        End If
                    End If

                Next
            Else
                'player wants no more tricks so leads the lowest card held
                CardToPlay = LowestInHand(Who)
                SetUpMove(Who, CardToPlay)
                GoTo endit
            End If
            'no ace to lead so lead the lowest card held
            CardToPlay = LowestInHand(Who)
            SetUpMove(Who, CardToPlay)
        Else
            'Decide on player strategy
            Dim count As Integer 'general loop  counters throughout this module.
            ' SIMPLEST OF ALL PLAYS WHAT HAS GONE BEFORE IF CAN MUST
            '     FOLLOW SUIT
            For count = 1 To 52
                If Cards(count).Position = Who Then
                    If Cards(count).IntSuit = CurrentSuit Then
                        CanFollowSuit = True
                        Exit For
                    End If
                End If
            Next
            If CanFollowSuit = True Then

                If BidNothing = False And ReachedBid = False Then
                    'Lead with the highest card of that suit as player wants to win a trick
                    For count = 52 To 1 Step -1
                        'Look for the highest card in the suit that was played first
                        If Cards(count).Position = Who Then
                            If Cards(count).IntSuit = CurrentSuit Then
                                If Cards(count).Value = 1 Then
                                    CardToPlay = count
                                    SetUpMove(Who, CardToPlay)
                                    GoTo endit
                                End If
                                If Cards(count).Value > Cards(StartCard).Value And _
                                Cards(count).Value > Cards(SecondCard).Value And _
                                Cards(count).Value > Cards(ThirdCard).Value Then
                                    CardToPlay = count
                                    SetUpMove(Who, CardToPlay)
                                    GoTo endit
                                End If
                            End If
                        End If
                    Next
                    'otherwise play the first card of the suit found
                    For count = 1 To 52
                        If Cards(count).Position = Who Then
                            If Cards(count).IntSuit = CurrentSuit Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo endit
                            End If
                        End If
                    Next
                Else
                    '======================================================
                    'Play the lowest card in the suit as player only wishes to 
                    '     complete bid with suit known to be playing.
                    CardToPlay = LowestCardSuit(Who, CurrentSuit)
                    ' CanFollowSuit has proved that Who holds CurrentSuit, so LowestCardSuit
                    ' returns a real card here.
                    SetUpMove(Who, CardToPlay)
                    GoTo endit
                End If
            End If
            If CanFollowSuit = False Then
                'REACHED IF PLAYER CANNOT FOLLOW SUIT
                If BidNothing = True Or ReachedBid = True Then

                    If CurrentSuit = Trumps Then
                        'play the first ace held
                        For count = 1 To 52
                            ' count Mod 13 = 1 matches 1, 14, 27 and 40, the top-ranked card of
                            ' each block in WhoWon.
                            If count Mod 13 = 1 And Cards(count).Position = Who Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo zendit
                            End If
                        Next
                        'then the first king held
                        For count = 1 To 52
                            ' count Mod 13 = 0 matches 13, 26, 39 and 52, the highest-numbered
                            ' card of each block.
                            If count Mod 13 = 0 And _
                                Cards(count).Position = Who Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo zendit
                            End If
                        Next
                        'then the highest eight to queen held
                        For count = 52 To 1 Step -1
                            ' count Mod 13 >= 8 matches block places 8 to 12, for example 21 to
                            ' 25. Searching downward finds the highest-numbered such card held.
                            If count Mod 13 >= 8 And Cards(count).Position = Who Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo zendit
                            End If
                        Next
                        'then the highest card held
                        For count = 52 To 1 Step -1
                            If Cards(count).Position = Who Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo zendit
                            End If
                        Next
                    End If
                    'throw away the highest card outside the trump suit
                    For count = 52 To 1 Step -1
                        ' A card outside the trump suit is preferred here. A trump is thrown by
                        ' the next loop only when nothing else is held.
                        If Cards(count).Position = Who _
                        And Cards(count).IntSuit <> Trumps Then
                            CardToPlay = count
                            SetUpMove(Who, CardToPlay)
                            GoTo zendit
                        End If
                    Next
                    'otherwise the highest card held
                    For count = 52 To 1 Step -1
                        If Cards(count).Position = Who Then
                            CardToPlay = count
                            SetUpMove(Who, CardToPlay)
                            GoTo zendit
                        End If
                    Next
                End If
                If BidNothing = False Or ReachedBid = False Then
                    'trump the trick with the highest trump held
                    For count = 52 To 1 Step -1
                        If Cards(count).Position = Who Then
                            ' Trumping only applies when the led suit is not trumps. Otherwise
                            ' this loop finds nothing and the lowest card is played.
                            If CurrentSuit <> Trumps And Cards(count).IntSuit = Trumps Then
                                CardToPlay = count
                                SetUpMove(Who, CardToPlay)
                                GoTo zendit
                            End If
                        End If
                    Next
                    'no trump available so play lowest available card.
                    CardToPlay = LowestInHand(Who)
                    SetUpMove(Who, CardToPlay)
                    GoTo zendit
                End If
            End If
            ' this signals cards may be not set, throw first card in suit 
            '           if suit exists else play anything possible
            If CardToPlay = 0 Then

                ' Reaching here with CardToPlay still 0 means no block above played a card. The
                ' first held card of the led suit, or else any held card, is played so the turn
                ' still moves on.
                If CanFollowSuit = True Then
                    For count = 1 To 52
                        If Cards(count).Position = Who And _
                        Cards(count).IntSuit = CurrentSuit Then
                            CardToPlay = count
                            SetUpMove(Who, CardToPlay)
                            Exit For
                        End If
                    Next
                End If
                'If not able to follow suit
                If CanFollowSuit = False Then
                    'Player cannot follow suit so plays the first card held
                    For count = 1 To 52
                        If Cards(count).Position = Who Then
                            CardToPlay = count
                            SetUpMove(Who, CardToPlay)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
zendit: 'zendit is used when the player cannot follow suit to stop the next block running

endit:

    End Sub
End Module
