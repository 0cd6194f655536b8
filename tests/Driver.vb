Imports System.Reflection
Imports System.Threading
Imports OHBII

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its own start does (My.MyApplication.Main), on a thread of its own,
''' and drives it from the test thread: Ui runs code on the program's thread, Post starts there
''' what opens a modal dialog or waits for the user, and WaitUntil polls the program's state.
''' </summary>
Friend Module Driver
    Friend TableForm As Table
    ' What the start showed while the Register reminder was open
    Friend CardsBuiltBehindReminder As Boolean
    Friend RegisteredAtStart As Boolean
    Friend StatusAtStart As String

    Friend Sub Start()
        If TableForm IsNot Nothing Then Return
        Dim program As New Thread(Sub() OHBII.My.MyApplication.Main(New String() {}))
        program.SetApartmentState(ApartmentState.STA)
        program.IsBackground = True
        program.Start()
        Dim reminder As Register = Nothing
        Dim deadline = Date.Now.AddSeconds(60)
        Do While reminder Is Nothing OrElse Not reminder.IsHandleCreated
            If Date.Now > deadline Then Throw New TimeoutException("no Register reminder")
            Thread.Sleep(50)
            reminder = Application.OpenForms.OfType(Of Register)().FirstOrDefault()
        Loop
        reminder.Invoke(Sub()
                            CardsBuiltBehindReminder = TheCards(1) IsNot Nothing
                            RegisteredAtStart = OHBII.My.Settings.Registered
                            TableForm = OHBII.My.MyProject.Forms.Table
                        End Sub)
        Press(reminder.BtnContinue)
        WaitUntil(Function() TableForm.Visible AndAlso TableForm.StatusArea.Text.Contains("welcome"))
        StatusAtStart = Ui(Function() TableForm.StatusArea.Text)
    End Sub

    Friend Function Ui(Of T)(f As Func(Of T)) As T
        Return CType(TableForm.Invoke(f), T)
    End Function

    Friend Sub Ui(a As Action)
        TableForm.Invoke(a)
    End Sub

    Friend Sub Post(a As Action)
        TableForm.BeginInvoke(a)
    End Sub

    Friend Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until Ui(Function()
                        ' Mono's text box can throw while the program is still filling it: ask again
                        Try
                            Return condition()
                        Catch ex As NullReferenceException
                            Return False
                        End Try
                    End Function)
            If Date.Now > deadline Then Throw New TimeoutException(Ui(Function() TableForm.StatusArea.Text))
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>The message box of MBox, the program's default instance; call it on the program's thread.</summary>
    Friend Function Msg() As FrmMessageBox
        Return OHBII.My.MyProject.Forms.FrmMessageBox
    End Function

    ''' <summary>Waits for the next message box and returns its title and text.</summary>
    Friend Function Shown() As String
        WaitUntil(Function() Msg.Visible AndAlso Msg.RTBMessage.Text <> "")
        Return Ui(Function() Msg.LblTitle.Text.Trim() & ": " & Msg.RTBMessage.Text)
    End Function

    ''' <summary>Clicks button 0, 1 or 2 of the next message box and returns its title and text.</summary>
    Friend Function Answer(button As Integer) As String
        Dim text = Shown()
        Dim box = Ui(Function() Msg())
        Ui(Sub() box.RTBMessage.Text = "")
        Press({box.BtnOne, box.BtnTwo, box.BtnThree}(button))
        ' Goes on once the program is past this box: out of every dialog, or showing its next message
        WaitUntil(Function() Not InDialog() OrElse (Msg().Visible AndAlso Msg().RTBMessage.Text <> ""))
        Return text
    End Function

    ''' <summary>True while the program's thread is inside a modal dialog; call it on that thread.</summary>
    Friend Function InDialog() As Boolean
        Return New StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "ShowDialog")
    End Function

    ''' <summary>The open dialog of type F, once it shows.</summary>
    Friend Function Dialog(Of F As Form)() As F
        WaitUntil(Function() Application.OpenForms.OfType(Of F)().Any(Function(x) x.Visible))
        Return Ui(Function() Application.OpenForms.OfType(Of F)().First(Function(x) x.Visible))
    End Function

    ''' <summary>Clicks a button once it can take a click: Mono ignores PerformClick until the button's window exists.</summary>
    Friend Sub Press(button As Button)
        WaitUntil(Function() button.CanSelect)
        Post(AddressOf button.PerformClick)
    End Sub

    Friend Sub Click(item As ToolStripMenuItem)
        Post(Sub() item.PerformClick())
    End Sub

    Friend Sub ClickCard(card As Integer)
        Post(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TheCards(card), {EventArgs.Empty}))
    End Sub

    Friend Function Held(seat As Integer) As Integer()
        Return Ui(Function() Enumerable.Range(1, 52).Where(Function(i) Cards(i).Position = seat).ToArray())
    End Function

    Friend Sub Bid(text As String)
        Ui(Sub() TableForm.TBbid.Text = text)
        Press(TableForm.BtnBid)
    End Sub

    ''' <summary>Waits for the bid box and makes a bid that the rules accept.</summary>
    Friend Sub Bid()
        WaitUntil(Function() TableForm.BidBox.Visible)
        Bid(Ui(Function() If(Dealer = Player AndAlso BidsMade(2) + BidsMade(3) + BidsMade(4) = NumCardsDealt, "1", "0")))
    End Sub

    ''' <summary>Waits until the game asks the user for a card.</summary>
    Friend Sub WaitForUsersTurn()
        WaitUntil(Function() CurrentPlayer = Player AndAlso Not TableForm.BidBox.Visible AndAlso
                      TableForm.StatusArea.Text.TrimEnd().EndsWith("you wish to play."))
    End Sub

    ''' <summary>A card of the user's that the rules let the user play now.</summary>
    Friend Function LegalCard() As Integer
        Dim hand = Held(Player)
        Dim follow = Ui(Function() hand.Where(Function(i) Cards(i).IntSuit = CurrentSuit AndAlso PlayerStarting <> Player).ToArray())
        Return If(follow.Any(), follow.First(), hand.First())
    End Function

    ''' <summary>Starts the hand of the given round as the game does after a hand; the deal moves on from lastDealer.</summary>
    Friend Sub NextHand(round As Integer, Optional lastDealer As Integer = 0)
        Ui(Sub()
               If lastDealer <> 0 Then Dealer = lastDealer
               NumRoundsPlayed = round - 1
           End Sub)
        Post(AddressOf NewGame)
    End Sub
End Module
