' Runs the main card-table form. On load it builds one PictureBox per card (52 in all), reads
' player names and play speed from saved settings, and posts a welcome message. It then relies on
' shared game state not declared here (Cards, TheCards, CurrentPlayer, BidsMade and the like).
' Card clicks and the bid button feed the player's moves and bids into that state, enforcing the
' follow-suit and dealer bidding rules. Menu handlers start games, rename seats, set speed and
' keep the games-won counts.
Imports OHBII.ModVars
Imports OHBII.ModDealing
Public Class Table

    ''' <summary>
    ''' Paints the whole client area with one linear gradient instead of a plain back colour.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)


        ' Get the graphics context.
        Dim g As Graphics = e.Graphics

        ' Draw the btn gradient.
        Dim brush = _
          New System.Drawing.Drawing2D.LinearGradientBrush( _
          New Point(0, 0), New Point(Me.Width, 23), _
                Color.LawnGreen, Color.DarkOliveGreen)

        g.FillRectangle(brush, Me.ClientRectangle)
        ' The brush holds a GDI+ resource, so it is released as soon as the fill is done.
        brush.Dispose()
    End Sub

    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ShowDialog is modal, so registration finishes before any cards are built.
        If My.Settings.Registered = False Then
            Register.ShowDialog()
        End If
        ' The pack must exist in TheCards, with every Cards(id).Position set to Deck, before
        ' SetUpCards and CompactDeck run.
        SortPlacePack()
        'Load names from the my settings file
        LblNameEast.Text = My.Settings.Ename
        LblNameS.Text = My.Settings.Sname
        LblNameW.Text = My.Settings.Wname
        LblNameN.Text = My.Settings.NName
        ' The delay is taken from the saved Speed value once, when the form loads.
        DelayMS = My.Settings.Speed
        SetUpCards()
        CompactDeck()
        UpdateStatus(My.Settings.Sname & " welcome to another round of Oh Hell and Blackout. Press F2 for Blackout or F3 " & _
                     "for Oh Hell or use Play menu to deal the cards.", 1)
    End Sub


    ''' <summary>
    ''' Creates the 52 card controls stacked at the deck spot and registers them in TheCards.
    ''' </summary>
    Public Sub SortPlacePack()
        Dim id As Short, x As Single, y As Single
        y = 270
        x = 370
        For id = 1 To 52
            ' Card is one shared variable reused for each new control; the lasting reference is
            ' the TheCards(id) entry.
            Card = New PictureBox
            ' Each card sits half a pixel up and left of the previous one, in the deck (Position 0).
            Card.Location = New Point(x, y) : Cards(id).Position = Deck
            x = x - 0.5
            y = y - 0.5
            Card.Image = My.Resources.CBS
            Card.BorderStyle = BorderStyle.None
            Card.Padding() = New Padding(2, 2, 2, 2)
            Card.BackColor = Color.DarkBlue

            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New System.Drawing.Size(55, 79)
            ' card_Click reads this Tag back to index Cards, so Tag and array index must stay the
            ' same number.
            Card.Tag = id                    'I will use this to track which card is actually where
            Card.Parent = Me
            AddHandler Card.Click, AddressOf card_Click
            TheCards(id) = Card
            ' Bringing each new card to the front leaves the highest id on top of the pile.
            TheCards(id).BringToFront()
            ' Cards start hidden; they appear only when other code sets Visible.
            TheCards(id).Visible = False
        Next id
    End Sub

    Private Sub card_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Clicks are ignored unless it is this player's turn.
        If CurrentPlayer <> Player Then Exit Sub
        Dim CardClicked As Short, TryAgain As Boolean, i As Integer
        CardClicked = sender.Tag
        TryAgain = False

        ' The player who leads may play any card, so no suit check is made.
        If PlayerStarting = Player Then                  'this is the player starting
            SetUpMove(Player, CardClicked)
            Exit Sub
        End If

            ' Scans the whole pack for any card this player holds in the suit led. For example, if
            ' hearts were led and the player holds a heart, clicking a spade is refused and
            ' clicking a heart is played.
            For i = 1 To 52
                If Cards(i).Position = Player Then        ' is a south player card
                    If Cards(i).IntSuit = CurrentSuit Then    'can not play this card player has still suit
                        TryAgain = True
                        Exit For
                    End If
                End If
            Next i
        ' TryAgain is True only when the player still holds the suit led. In that case the clicked
        ' card must be of that suit.
        If TryAgain = True Then
            If Cards(CardClicked).IntSuit = CurrentSuit Then
                SetUpMove(Player, CardClicked)
            Else
                Result = MBox(My.Settings.Sname & " you have the current suit and must play it.", "Oops", vbNullString, vbNullString, , "You have the suit")
            End If
        Else
            SetUpMove(Player, CardClicked)         'OK all players do not have the current suit so OK play any
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If GameStarted = True Then 'Asks the player if they are sure that they want to quit.
            ' After the prompt, the exit path runs only when Message is 0; any other value returns
            ' and leaves the game running.
            Result = MBox(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to exit?",
                          "Exit",
                          "Cancel",
                          vbNullString, 2,
                          "Really Exit?")
            If Message = 0 Then
                Me.Close()
                FrmMessageBox.Close()
                ' End stops the process immediately after the forms are closed and
                ' Application.Exit is requested.
                Application.Exit()
                End
            Else
                Exit Sub
            End If
        Else
            Me.Close()
            FrmMessageBox.Close()
            Application.Exit()
            End

        End If
    End Sub

    Private Sub PlayF2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayF2ToolStripMenuItem.Click
        If GameStarted = True Then       'asks the player if they really want to start a new game of Blackout.
            Result = MBox(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to start a new one?",
                          "Yes",
                           "Oops No",
                          vbNullString, 2,
                          "New Game?")
            If Message = 0 Then

                ' The F3 handler below matches this one except that it sets Blackout False and
                ' shows the other title.
                My.Settings.Blackout = True
                Me.Text = " You are playing Blackout"
                ' GameStarted is cleared before NewGame is called, whichever branch reaches it.
                GameStarted = False
                NewGame()

            Else
                Exit Sub
            End If
        Else
            Me.Text = " You are playing Blackout"
            My.Settings.Blackout = True
            GameStarted = False
            NewGame()
        End If
    End Sub

    Private Sub HelpF1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpF1ToolStripMenuItem.Click
        Help1.ShowDialog()
    End Sub

    Private Sub BtnBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBid.Click

        'To see if you can bid
        'Trap for nothng entered

        If TBbid.Text = vbNullString OrElse Not IsNumeric(TBbid.Text) OrElse CInt(TBbid.Text) < 0 Then
            Result = MBox(My.Settings.Sname & " you must enter an appropriate bid. See label.", "Right", vbNullString, vbNullString, , "No Bid.")
            TBbid.Focus()
            Exit Sub
        End If
        'Need to check that the bid is equal to or less than number of cards dealt
        If CInt(TBbid.Text) > NumCardsDealt Then
            Result = MBox(My.Settings.Sname & " you cannot bid more than the number of cards dealt." & "Please try again.", "Right", vbNullString, vbNullString, , "Incorrect Bid.")
            TBbid.Text = ""
            TBbid.Focus()
            Exit Sub
        End If

        'CAN ONLY DO IF PLAYER DEALER since rule says you cannot increase totate rick count to
        'the number of cards dealt by being the dealer. It can only happen by not being the dealer

        If Dealer = 1 Then
            If ((CInt(TBbid.Text) + BidsMade(2) + BidsMade(3) + BidsMade(4)) = NumCardsDealt) Then
                Result = MBox(My.Settings.Sname & " your bid makes total bids equal to number of cards dealt. " &
                              "Please make higher or lower bid.", "Right", vbNullString, vbNullString, ,
                 "Incorrect Bid.")
                TBbid.Text = ""
                TBbid.Focus()
                Exit Sub
            End If
        End If

        'OK come here if fine
        BidsMade(1) = CInt(TBbid.Text)
        LblBidS.Text = "Bid: " & CStr(BidsMade(1)) & " Tricks made: " & CStr(TricksMade(1))
        BidBox.Visible = False
        ' CarryOn is set only after a bid passes every check, and BidBox is hidden at the same
        ' moment.
        CarryOn = True
    End Sub

    ''' <summary>
    ''' Saves the new name at once and updates both the table label and the score-sheet label. The
    ''' West, North and East handlers below follow the same pattern.
    ''' </summary>
    Private Sub ChangeYourNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeYourNameToolStripMenuItem.Click

        Dim Temp As String
        ' InputBox returns an empty string on Cancel, which leaves the name as it was.
        Temp = InputBox("Please enter your name.")
        If Temp = "" Then Exit Sub
        My.Settings.Sname = Temp
        My.Settings.Save()
        LblNameS.Text = My.Settings.Sname
        LblGameScoreS.Text = My.Settings.Sname

    End Sub

    Private Sub ChangeWestNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeWestNameToolStripMenuItem.Click
        Dim Temp As String
        Temp = InputBox("Please enter a name for West.")
        If Temp = "" Then Exit Sub
        My.Settings.Wname = Temp
        My.Settings.Save()
        LblNameW.Text = My.Settings.Wname
        LblGameScoreW.Text = My.Settings.Wname
    End Sub

    Private Sub ChangeNorthNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeNorthNameToolStripMenuItem.Click
        Dim Temp As String
        Temp = InputBox("Please enter a name for North.")
        If Temp = "" Then Exit Sub
        My.Settings.NName = Temp
        My.Settings.Save()
        LblNameN.Text = My.Settings.NName
        LblGameScoreN.Text = My.Settings.NName
    End Sub

    Private Sub ChangeEastNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeEastNameToolStripMenuItem.Click
        Dim Temp As String
        Temp = InputBox("Please enter a name for East.")
        If Temp = "" Then Exit Sub
        My.Settings.Ename = Temp
        My.Settings.Save()
        LblNameEast.Text = My.Settings.Ename
        LblGameScoreE.Text = My.Settings.Ename
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub DeleteStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStatisticsToolStripMenuItem.Click

        ' The four NGW counters are zeroed and saved only when Message is 0 after the prompt.
        Result = MBox(My.Settings.Sname & " are you sure you wish to erase all game statistics to date?",
                      "Yes",
                       "No",
                      vbNullString, 2,
                      "Confirm Delete?")
        If Message = 0 Then
            My.Settings.NGWE = 0
            My.Settings.NGWS = 0
            My.Settings.NGWW = 0
            My.Settings.NGWN = 0
            My.Settings.Save()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub GamesWonRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GamesWonRecordToolStripMenuItem.Click

        ' Reports the four saved NGW counters alongside the current seat names.
        Result = MBox(My.Settings.Sname & " you have won games " & My.Settings.NGWS & " and " & My.Settings.Wname & " has won " &
                      My.Settings.NGWW & " and " & My.Settings.NName & " has won " & My.Settings.NGWN & " and " &
                      My.Settings.Ename & " has won " & My.Settings.NGWE & ".", "Right", vbNullString,
                      vbNullString, , " Game Statistics")
    End Sub

    Private Sub FastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastToolStripMenuItem.Click
        ' Speed values are 50, 150 and 300 for fast, medium and slow. Table_Load copies Speed into
        ' DelayMS, so a larger number means a longer DelayMS.
        My.Settings.Speed = 50
        My.Settings.Save()
        Result = MBox(My.Settings.Sname & " your game will now play faster, but much depends on the speed of your computer", "Right", vbNullString, vbNullString, , "Faster Speed of Play")
    End Sub

    Private Sub SlowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowToolStripMenuItem.Click
        My.Settings.Speed = 300
        My.Settings.Save()
        Result = MBox(My.Settings.Sname & " your game will now play slower, but much depends on the speed of your computer", "Right", vbNullString, vbNullString, , "Slower Speed of Play")
    End Sub

    Private Sub MediumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumToolStripMenuItem.Click
        My.Settings.Speed = 150
        My.Settings.Save()
        Result = MBox(My.Settings.Sname & " your game will now play at medium speed, but much depends on the speed of your computer", "Right", vbNullString, vbNullString, , "Medium Speed of Play")
    End Sub

    Private Sub PlayF3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayF3ToolStripMenuItem.Click
        If GameStarted = True Then
            Result = MBox(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to start a new one?",
                         "Yes",
                          "Oops No",
                         vbNullString, 2,
                         "New Game?")
            If Message = 0 Then
                ' Sets Blackout False for Oh Hell; otherwise this mirrors the F2 handler.
                My.Settings.Blackout = False
                Me.Text = " You are playing Oh Hell"
                GameStarted = False
                NewGame()
            Else
                Exit Sub
            End If
        Else
            Me.Text = " You are playing Oh Hell"
            My.Settings.Blackout = False
            GameStarted = False
            NewGame()
        End If
    End Sub

End Class
