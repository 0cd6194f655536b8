''' <summary>
''' Works out and announces each hand's bids for four seats. Seat 1 enters a bid through the table's
''' bid box, and seats 2 to 4 bid by computer. GetBids walks the seats in turn from the one after
''' the dealer, so the dealer bids last. For each computer seat it calls AnnounceBids, which takes
''' an estimate from GetBid, adjusts it against the shared BidsMade totals and shows it. GetBid
''' needs SuitTotals to fill the shared NumSuit counts before it reads them, and the human's turn is
''' a wait loop that runs until CarryOn turns True.
''' </summary>
Module ModGettingBids
    Public Sub AnnounceBids(ByVal Who As Byte)
        ' DelayMS is raised by 500 while a bid is announced and set back to My.Settings.Speed
        ' before returning.
        DelayMS = My.Settings.Speed + 500
        BidsMade(Who) = GetBid(Who)
        ' The bids of players 2, 3 and 4 must not add up to the cards dealt, so the current bid is
        ' lowered by one when they do, or raised to one from a bid of 0, as no bid is negative.
        If ((BidsMade(2) + BidsMade(4) + BidsMade(3)) = NumCardsDealt) Then BidsMade(Who) += If(BidsMade(Who) = 0, 1, -1)
        If (Dealer = Who) Then
            ' When the dealer bids last, the four-seat total is checked as well, so the dealer's
            ' bid cannot make the total equal the cards dealt. For example, with 4 cards dealt,
            ' bids of 1, 1 and 1 plus a dealer estimate of 1 sum to 4, so the dealer's bid drops
            ' to 0.
            If (BidsMade(1) + BidsMade(2) + BidsMade(3) + BidsMade(4)) = NumCardsDealt Then BidsMade(Who) += If(BidsMade(Who) = 0, 1, -1)
        End If

        ' Only seats 2, 3 and 4 have a label here; with Who = 1 the bid is stored but nothing is
        ' shown.
        Select Case Who
            Case 2
                Table.LblBidW.Text = "Bid: " + CStr(BidsMade(Who)) + " Tricks made: " + CStr(TricksMade(Who))
                UpdateStatus(My.Settings.Wname + " bid " + CStr(BidsMade(Who)), 1)
                Beep()
                PauseIt()
                PauseIt()

            Case 3
                Table.LblBidN.Text = "Bid: " + CStr(BidsMade(Who)) + " Tricks made: " + CStr(TricksMade(Who))
                UpdateStatus(My.Settings.NName + " bid " + CStr(BidsMade(Who)), 1)
                Beep()
                PauseIt()
                PauseIt()
            Case 4
                Table.LblBidE.Text = "Bid: " + CStr(BidsMade(Who)) + " Tricks made: " + CStr(TricksMade(Who))
                UpdateStatus(My.Settings.Ename + " bid " + CStr(BidsMade(Who)), 1)
                Beep()
                PauseIt()
                PauseIt()

        End Select
        DelayMS = My.Settings.Speed
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Counts how many cards seat Who holds in each suit into NumSuit(1..4), indexed by IntSuit,
    ''' with the trump suit included; any IntSuit other than 1 to 3 is counted under 4.
    ''' </summary>
    Public Sub SuitTotals(ByVal Who As Integer)
        'Totals suits excluding trump suit in order to calculate bid
        Dim i As Byte


        ' NumSuit is shared, so it is cleared first; otherwise the previous seat's counts would be
        ' added to.
        For i = 1 To 4
            NumSuit(i) = 0
        Next

        For i = 1 To 52
            If Cards(i).Position = Who Then
                If Cards(i).IntSuit = 1 Then
                    NumSuit(1) += 1
                ElseIf Cards(i).IntSuit = 2 Then
                    NumSuit(2) += 1
                ElseIf Cards(i).IntSuit = 3 Then
                    NumSuit(3) += 1
                Else
                    NumSuit(4) += 1
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Estimates the tricks seat Who can take: one for each non-trump Ace or King, one for each
    ''' trump Ace, King or Queen, a stacked bonus for trump length, one for a void beside three or
    ''' more trumps, and at least one when any trump is held. For example, with hearts trumps and
    ''' heart A, Q, 9, 7, 5, spade K and club 2, the honours give 3, five trumps add 2 and then 1,
    ''' and the diamond void adds 1, for a bid of 7.
    ''' </summary>
    Public Function GetBid(ByVal Who As Byte) As Short
        'Finds unique cards worth the most too
        GetBid = 0

        For i As Short = 1 To 52
            If Cards(i).Position = Who Then
                If Cards(i).IntSuit <> Trumps Then
                    If Cards(i).Value = 1 Or Cards(i).Value = 13 Then            ' if King or Ace add 1
                        GetBid += 1
                    End If
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = Who Then
                If Cards(i).IntSuit = Trumps Then
                    If Cards(i).Value = 12 Or Cards(i).Value = 13 Or Cards(i).Value = 1 Then      'king, queen, ace in trumps
                        GetBid += 1
                    End If
                End If
            End If
        Next
        ' SuitTotals must run here because the length and void rules below read NumSuit for this
        ' seat. The suit constants are used as NumSuit indexes, so they have to match the IntSuit
        ' values it counts by.
        SuitTotals(Who)


        'more than 3 trump additional bid
        If Trumps = Hearts And NumSuit(Hearts) > 3 Then

            GetBid += NumSuit(Hearts) - 3
        ElseIf Trumps = Spades And NumSuit(Spades) > 3 Then

            GetBid += NumSuit(Spades) - 3
        ElseIf Trumps = Diamonds And NumSuit(Diamonds) > 3 Then

            GetBid += NumSuit(Diamonds) - 3
        ElseIf Trumps = Clubs And NumSuit(Clubs) > 3 Then

            GetBid += NumSuit(Clubs) - 3
        End If


        'more than 4 trump additional bid
        If Trumps = Hearts And NumSuit(Hearts) > 4 Then

            GetBid += NumSuit(Hearts) - 4
        ElseIf Trumps = Spades And NumSuit(Spades) > 4 Then

            GetBid += NumSuit(Spades) - 4
        ElseIf Trumps = Diamonds And NumSuit(Diamonds) > 4 Then

            GetBid += NumSuit(Diamonds) - 4
        ElseIf Trumps = Clubs And NumSuit(Clubs) > 4 Then

            GetBid += NumSuit(Clubs) - 4
        End If

        If Trumps = Hearts And NumSuit(Hearts) > 5 Then
            GetBid += NumSuit(Hearts) - 5
        ElseIf Trumps = Spades And NumSuit(Spades) > 5 Then

            GetBid += NumSuit(Spades) - 5
        ElseIf Trumps = Diamonds And NumSuit(Diamonds) > 5 Then
            GetBid += NumSuit(Diamonds) - 5
        ElseIf Trumps = Clubs And NumSuit(Clubs) > 5 Then
            GetBid += NumSuit(Clubs) - 5
        End If
        ' With three or more trumps, a void in any one of the other three suits adds a trick,
        ' since the tests are joined by Or.
        If Trumps = Hearts And NumSuit(Hearts) >= 3 Then                       'if 3 trumps
            If NumSuit(Spades) <= 0 Or NumSuit(Diamonds) <= 0 Or NumSuit(Clubs) <= 0 Then
                ' if no other suit
                GetBid += 1
            End If

        ElseIf Trumps = Spades And NumSuit(Spades) >= 3 Then
            If NumSuit(Hearts) <= 0 Or NumSuit(Diamonds) <= 0 Or NumSuit(Clubs) <= 0 Then
                ' if no other suit
                GetBid += 1
            End If
        ElseIf Trumps = Diamonds And NumSuit(Diamonds) >= 3 Then
            If NumSuit(Spades) <= 0 Or NumSuit(Hearts) <= 0 Or NumSuit(Clubs) <= 0 Then
                ' if no other suit
                GetBid += 1
            End If
        ElseIf Trumps = Clubs And NumSuit(Clubs) >= 3 Then
            If NumSuit(Spades) <= 0 Or NumSuit(Diamonds) <= 0 Or NumSuit(Hearts) <= 0 Then
                ' if no other suit
                GetBid += 1
            End If

        End If

        ' A hand with some trump but no counted honours or length still bids 1, while a hand with
        ' no trump and no Ace or King stays at 0.
        If Trumps = Hearts And NumSuit(Hearts) >= 1 Then             'if 1 trumps
            If GetBid = 0 Then      'if all low denomination cards then
                GetBid = 1
            End If
        ElseIf Trumps = Spades And NumSuit(Spades) >= 1 Then
            If GetBid = 0 Then      'if all low denomination cards then
                GetBid = 1
            End If
        ElseIf Trumps = Diamonds And NumSuit(Diamonds) >= 1 Then
            If GetBid = 0 Then      'if all low denomination cards then
                GetBid = 1
            End If
        ElseIf Trumps = Clubs And NumSuit(Clubs) >= 1 Then
            If GetBid = 0 Then      'if all low denomination cards then
                GetBid = 1
            End If
        End If

        If GetBid = -1 Then
            GetBid = 0
        End If

        'If least cards in hand only bid one trick
        For i As Short = 1 To 4
            ' All four NumCardsHand entries are checked, not only Who's; if any of them is 1, a
            ' bid above 1 is cut to 1.
            If NumCardsHand(i) = 1 And GetBid > 1 Then
                GetBid = 1
            End If
        Next

        Return GetBid
    End Function
    ''' <summary>
    ''' Puts the bidding instructions in Label1. The dealer's text adds the rule that the four bids
    ''' must not total NumCardsDealt, while the others give the range 0 to NumCardsDealt.
    ''' </summary>
    Private Sub NoticeOnBidsPrint(ByVal TheDealer As Boolean)
        If Not TheDealer Then
            Table.Label1.Text = "Please enter your bid for this hand. It must be a number between 0 and " + CStr(NumCardsDealt) + ". If you make a mistake press Backspace on keyboard."
        Else
            Table.Label1.Text = "Please enter your bid for this hand. Your bid added to the other 3 bids must not make total bids equal " + CStr(NumCardsDealt) + ". If you make a mistake press backspace on keyboard."
        End If
    End Sub
    ''' <summary>
    ''' Runs one round of bidding upward from FirstBidder, wrapping after seat 4, so the dealer's
    ''' bid comes last. With FirstBidder 1 the order is 1, 2, 3, 4, and with 3 it is 3, 4, 1, 2.
    ''' </summary>
    Public Sub GetBids()
        Dim FirstBidder As Byte

        ' Adding one cannot step past East, so after East the turn wraps to Player.
        If Dealer = East Then FirstBidder = Player Else FirstBidder = Dealer + 1
        Select Case FirstBidder
            Case 1
                UpdateStatus(My.Settings.Sname & " please make your bid above.", 1)
                If Dealer <> 1 Then
                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(False)

                    ' CarryOn is cleared before the wait and again after it, so a stale True
                    ' cannot end this wait or a later one early. Application.DoEvents keeps the
                    ' form's events running, and the loop exits only once one of them sets CarryOn
                    ' to True.
                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                Else
                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(True)

                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                End If
                AnnounceBids(2)
                AnnounceBids(3)
                AnnounceBids(4)
            Case 2
                AnnounceBids(2)
                AnnounceBids(3)
                AnnounceBids(4)
                UpdateStatus(My.Settings.Sname & " please make your bid above.", 1)
                If Dealer <> 1 Then

                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(False)

                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                Else

                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(True)
                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                End If

            Case 3
                AnnounceBids(3)
                AnnounceBids(4)
                UpdateStatus(My.Settings.Sname & " please make your bid above.", 1)
                If Dealer <> 1 Then
                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(False)

                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                Else

                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(True)
                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                End If
                AnnounceBids(2)

            Case 4
                AnnounceBids(4)
                UpdateStatus(My.Settings.Sname & " please make your bid above.", 1)
                If Dealer <> 1 Then
                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(False)

                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False
                Else

                    Table.BidBox.Visible = True
                    Table.TBbid.Text = " "
                    Table.TBbid.Focus()
                    NoticeOnBidsPrint(True)
                    CarryOn = False
                    Do
                        Application.DoEvents()
                    Loop Until CarryOn = True
                    CarryOn = False


                End If
                ' Seat 4 opened here, so seats 2 and 3 follow the human, and seat 3, the dealer,
                ' bids last.
                AnnounceBids(2)
                AnnounceBids(3)
        End Select

    End Sub
End Module
