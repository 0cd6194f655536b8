' Holds the shared state and helpers for a four-seat card game: a 52-card table, per-seat arrays,
' fixed layout positions and suit codes that the game code reads and writes directly. SetUpCards
' must run before any card is used, because it fills every entry of Cards with suit, rank, names
' and image. PauseIt, the sound routines and UpdateStatus keep the window and status box current
' while the game logic runs. UpdateStatus writes straight to the StatusArea box on the Table form.
Imports System.Math
Module ModVars

#Region "Constants not to be changed"
    Public Const SW_SHOWNORMAL As Integer = 1
    Public Const STR_LINK As String = "https://www.regnow.com/softsell/nph-softsell.cgi?item=YOUR-ITEM-ID"

    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr,
                    ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String,
                    ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
#End Region

#Region "Structures for easy storage"
    ''' <summary>
    ''' One entry per card: Value runs from 1 (Ace) to 13 (King), and IntSuit from 1 to 4 in the
    ''' same order as the suit constants below. CardPlayed and Position are not set here.
    ''' </summary>
    Public Structure CardInfo
        Public DisplayName As String
        Public CardPlayed As Boolean
        Public CardImage As Image
        Public ShortName As String
        Public Value As Short
        Public Suit As String
        Public IntSuit As Byte
        Public Position As Byte
    End Structure
#End Region

#Region "Variables only"
    'Timing Variables
    Public Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As UInteger
    ''' <summary>
    ''' PauseIt stores the GetTickCount reading here at the start of each pause. Being Long, the sum
    ''' with DelayMS is worked out in 64 bits.
    ''' </summary>
    Public lngTickStore As Long
    'Delay defined in milliseconds
    Public DelayMS As Short

    'User defined variables for dealing with the game play
    Public Card As PictureBox
    ''' <summary>
    ''' Both names are typed Byte, because a single As clause applies to every variable listed
    ''' before it.
    ''' </summary>
    Public CurrentPlayer, CurrentSuit As Byte
    Public CarryOn As Boolean
    Public Dealer As Integer
    Public GameStarted As Boolean
    Public HandOver As Boolean
    Public HighCard As Short
    Public NumRoundsPlayed As Short
    Public NumCardsDealt As Byte
    'One Byte Per Below Variable Type (Store Numbers from 0 to 255)
    Public PlayerStarting, PlayerSecond, PlayerThird, PlayerLast As Byte
    Public Trumps As Byte
    Public Winning As Byte
    Public TopEast, TopWest As Short 'Top values of the East and West Picture Boxes
    Public LeftSouth, LeftNorth As Short 'Left values of the South and North Picture Boxes
    Public StartCard, SecondCard As Short 'Card values in the current hand
    Public ThirdCard, FourthCard As Short 'Card values in the current hand

    'User defined variables for dealing with the cards
    Public Cards(52) As CardInfo
    ''' <summary>
    ''' An array declared with 52 has 53 slots, 0 to 52. SetUpCards fills only 1 to 52, so slot 0
    ''' keeps its default value.
    ''' </summary>
    Public TheCards(52) As PictureBox

#End Region

#Region "Constants Defined by User for convenience"
    'Card locations
    Public Const Deck As Integer = 0
    ''' <summary>
    ''' Location codes: 0 is the deck, 1 to 4 are the seats, 5 is the discard pile and 20 marks no
    ''' player. These values double as indexes into the size-4 arrays below.
    ''' </summary>
    Public Const North As Integer = 3
    Public Const East As Integer = 4
    Public Const Player As Integer = 1
    Public Const West As Integer = 2
    Public Const NoPlayer As Integer = 20
    Public Const Discard As Integer = 5

    ''' <summary>
    ''' Fixed pixel coordinates for each seat's card area. The other coordinate of each area is held
    ''' in the variables TopEast, TopWest, LeftSouth and LeftNorth.
    ''' </summary>
    Public Const LeftEast As Integer = 544
    Public Const LeftWest As Integer = 96
    Public Const TopNorth As Integer = 66
    Public Const TopSouth As Integer = 427


    'Four Different Suits
    Public Const Diamonds As Integer = 1
    Public Const Clubs As Integer = 2
    Public Const Hearts As Integer = 3
    Public Const Spades As Integer = 4
    ''' <summary>
    ''' NoSuit (5) lies outside the 1 to 4 range that SetUpCards gives real cards, so it can never
    ''' match a card's IntSuit.
    ''' </summary>
    Public Const NoSuit As Integer = 5
#End Region

#Region "Arrays"
    'Variables to store bids
    Public BidsMade(4) As Short
    'Variables to store number of cards
    Public NumCardsHand(4) As Byte
    'Variables to store suits
    Public NumSuit(4) As Byte
    'Variables to control the scoring
    Public Score(4) As Short
    'Variables to control the handover
    Public TricksMade(4) As Byte
#End Region

#Region "Procedures for processing"

#Region "Procedures to set up the game"
    ''' <summary>
    ''' Builds the card table in suit order Diamonds, Clubs, Hearts, Spades, each from Ace to King.
    ''' Randomize reseeds the VB random generator from the timer, although nothing in this routine
    ''' draws a random number.
    ''' </summary>
    Public Sub SetUpCards()
        'This Procedure sets up the Cards Array with
        'Card Information

        Dim Counter As Short = 0
        Dim SuitText, ValueText As String
        Dim Suit As Integer

        ' Both Select blocks cover the whole range of their loops, so each text is always assigned
        ' before it is used.
        SuitText = Nothing : ValueText = Nothing
        Randomize()
        ' Numbering starts at 1, which leaves slot 0 empty and lines card indexes up with the
        ' image assignments below.
        Counter = 1

        For Suit = 1 To 4
            Select Case Suit
                Case 1
                    SuitText = "Diamonds"
                Case 2
                    SuitText = "Clubs"
                Case 3
                    SuitText = "Hearts"
                Case 4
                    SuitText = "Spades"
            End Select

            'Set up Card Ranks
            For NumValue As Byte = 1 To 13
                ' A card's index is (suit - 1) * 13 + value. For example, the Queen of Hearts is
                ' (3 - 1) * 13 + 12 = 38, matching the HQ image below.
                Cards(Counter).Suit = SuitText
                Cards(Counter).IntSuit = Suit
                Cards(Counter).Value = NumValue
                Select Case NumValue
                    Case 1
                        ValueText = "Ace"
                    Case 2
                        ValueText = "Two"
                    Case 3
                        ValueText = "Three"
                    Case 4
                        ValueText = "Four"
                    Case 5
                        ValueText = "Five"
                    Case 6
                        ValueText = "Six"
                    Case 7
                        ValueText = "Seven"
                    Case 8
                        ValueText = "Eight"
                    Case 9
                        ValueText = "Nine"
                    Case 10
                        ValueText = "Ten"
                    Case 11
                        ValueText = "Jack"
                    Case 12
                        ValueText = "Queen"
                    Case 13
                        ValueText = "King"
                End Select
                Cards(Counter).ShortName = ValueText
                ' For example, suit 2 with value 11 gives ShortName "Jack" and DisplayName "Jack
                ' of Clubs".
                Cards(Counter).DisplayName = ValueText & " of " & SuitText
                Counter += 1
            Next NumValue

        Next Suit

        'Set up the pictures in memory
        'Diamonds
        Cards(1).CardImage = My.Resources.DA
        ' The images are assigned by fixed index, so they only match the names and values if the
        ' loop order above stays Diamonds, Clubs, Hearts, Spades from Ace to King.
        Cards(2).CardImage = My.Resources.D2
        Cards(3).CardImage = My.Resources.D3
        Cards(4).CardImage = My.Resources.D4
        Cards(5).CardImage = My.Resources.D5
        Cards(6).CardImage = My.Resources.D6
        Cards(7).CardImage = My.Resources.D7
        Cards(8).CardImage = My.Resources.D8
        Cards(9).CardImage = My.Resources.D9
        Cards(10).CardImage = My.Resources.D10
        Cards(11).CardImage = My.Resources.DJ
        Cards(12).CardImage = My.Resources.DQ
        Cards(13).CardImage = My.Resources.DK

        'Clubs
        Cards(14).CardImage = My.Resources.CA
        Cards(15).CardImage = My.Resources.C2
        Cards(16).CardImage = My.Resources.C3
        Cards(17).CardImage = My.Resources.C4
        Cards(18).CardImage = My.Resources.C5
        Cards(19).CardImage = My.Resources.C6
        Cards(20).CardImage = My.Resources.C7
        Cards(21).CardImage = My.Resources.C8
        Cards(22).CardImage = My.Resources.C9
        Cards(23).CardImage = My.Resources.C10
        Cards(24).CardImage = My.Resources.CJ
        Cards(25).CardImage = My.Resources.CQ
        Cards(26).CardImage = My.Resources.CK

        'Hearts
        Cards(27).CardImage = My.Resources.HA
        Cards(28).CardImage = My.Resources.H2
        Cards(29).CardImage = My.Resources.H3
        Cards(30).CardImage = My.Resources.H4
        Cards(31).CardImage = My.Resources.H5
        Cards(32).CardImage = My.Resources.H6
        Cards(33).CardImage = My.Resources.H7
        Cards(34).CardImage = My.Resources.H8
        Cards(35).CardImage = My.Resources.H9
        Cards(36).CardImage = My.Resources.H10
        Cards(37).CardImage = My.Resources.HJ
        Cards(38).CardImage = My.Resources.HQ
        Cards(39).CardImage = My.Resources.HK

        'Spades
        Cards(40).CardImage = My.Resources.SA
        Cards(41).CardImage = My.Resources.S2
        Cards(42).CardImage = My.Resources.S3
        Cards(43).CardImage = My.Resources.S4
        Cards(44).CardImage = My.Resources.S5
        Cards(45).CardImage = My.Resources.S6
        Cards(46).CardImage = My.Resources.S7
        Cards(47).CardImage = My.Resources.S8
        Cards(48).CardImage = My.Resources.S9
        Cards(49).CardImage = My.Resources.S10
        Cards(50).CardImage = My.Resources.SJ
        Cards(51).CardImage = My.Resources.SQ
        Cards(52).CardImage = My.Resources.SK
    End Sub
#End Region

#Region "Procedure to pause the game"
    ''' <summary>
    ''' Busy-waits DelayMS milliseconds while DoEvents pumps window messages, so the form repaints
    ''' and stays responsive. Other event handlers can therefore run during a pause. If DelayMS is
    ''' zero or negative, the routine returns at once.
    ''' </summary>
    Public Sub PauseIt()
        'This Sub pauses the game so that window can be updated
        lngTickStore = GetTickCount()
        Do While GetTickCount() < (lngTickStore + DelayMS)
            My.Application.DoEvents()
        Loop
    End Sub
#End Region

#Region "Procedures for Sounds"
    ''' <summary>
    ''' WaitToComplete blocks the caller until the sound ends, which keeps play in step with the
    ''' sound.
    ''' </summary>
    Public Sub PlayCardDown()
        'Sound for cetain actions
        My.Computer.Audio.Play(My.Resources.CardDown, AudioPlayMode.WaitToComplete)
    End Sub

    Public Sub PlayCardSound()
        ' Background returns at once, so dealing carries on while the sound plays.
        My.Computer.Audio.Play(My.Resources.CardDeal1, AudioPlayMode.Background)
    End Sub

    ''' <summary>
    ''' Blocks until the riffle sound finishes, like PlayCardDown.
    ''' </summary>
    Public Sub PlayShuffle()
        'Sound for cetain actions
        My.Computer.Audio.Play(My.Resources.RIFFLE, AudioPlayMode.WaitToComplete)
    End Sub
#End Region

#Region "Procedures to update the statusbox"
    ''' <summary>
    ''' Appends s, moves the caret to the end so the newest text scrolls into view, then adds
    ''' WhiteSpace line breaks. The default of 1 ends the line, while 0 lets the next call continue
    ''' it. For example, UpdateStatus("North bids ", 0) followed by UpdateStatus("3") shows "North
    ''' bids 3" and then one break.
    ''' </summary>
    Public Sub UpdateStatus(ByVal s As String, Optional ByVal WhiteSpace As Integer = 1)
        'Maintain track of what'goning on from the statusbox
        Table.StatusArea.AppendText(s)
        Table.StatusArea.SelectionStart = Len(Table.StatusArea.Text)
        Table.StatusArea.ScrollToCaret()
        If WhiteSpace > 0 Then
            For Counter As Integer = 1 To WhiteSpace
                Table.StatusArea.AppendText(vbCrLf)
            Next
        End If
        ' Forces an immediate repaint, because the game logic may not return to the message loop
        ' between status lines.
        Table.StatusArea.Update()
    End Sub
#End Region

#End Region

End Module
