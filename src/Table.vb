' Runs the card table form of a Solo Whist game: it builds 52 picture boxes for the pack, deals
' them out with an animation, lays out each hand, sets trumps from the dealer and takes South's
' card clicks during play. Cards(V).Position records who holds card V, and TheCards(V) is that
' card's picture box; the layout routines rebuild the screen from those positions in index order 1
' to 52. Dealing a single card always runs the same steps: pick a card still in the deck, give it
' to a player, enable that direction's timer and pump events until its Tick handler disables the
' timer, then redraw the hand and the deck and pause. Table_Load must run SortPlacePack before
' anything lays out TheCards, and DealOver decides whether South's hand shows faces or backs.
Option Explicit On
''' <summary>
''' Form that owns every table control and reads and writes the shared game state such as Cards,
''' TheCards, Dealer, Trumps and DealOver.
''' </summary>
Public Class Table

    ''' <summary>
    ''' Stacks East's cards in a column at x 580, starting at y 83 and stepping 22 pixels per card;
    ''' with 13 cards the last one lands at y 347. BringToFront on each card draws it over the one
    ''' above, so the column overlaps from top to bottom.
    ''' </summary>
    Public Sub SortHandE()
        Dim CardPos As Short
        Dim V As Short
        CardPos = 83
        For V = 1 To 52
            ' Only Position decides membership, so cards appear in index order, not in the order
            ' they were dealt.
            If Cards(V).Position = Players.East Then
                TheCards(V).Location = New Point(580, CardPos)
                TheCards(V).BringToFront()
                CardPos = CardPos + 22
            End If
        Next V
    End Sub
    ''' <summary>
    ''' Redraws every card still in the deck as one face-down stack of 72 by 96 pixel boxes,
    ''' starting at (370, 270) and moving one step down and right per card.
    ''' </summary>
    Friend Sub SortDeck()
        Dim V As Integer
        Dim PosX, PosY As Short
        PosX = 370
        PosY = 270
        ' All deck cards are hidden before any is moved, so none is drawn half-repositioned; the
        ' second loop shows them again one by one.
        For V = 1 To 52
            If Cards(V).Position = Players.TheDeck Then
                TheCards(V).Visible = False
            End If
        Next V
        For V = 1 To 52
            If Cards(V).Position = Players.TheDeck Then
                ' The back image and size are set again each time, so a deck card is drawn as a
                ' back whatever image it last showed.
                TheCards(V).Image = My.Resources.CardBack
                TheCards(V).Width = 72
                TheCards(V).Height = 96
                TheCards(V).Update()
                TheCards(V).Location = New Point(PosX, PosY)
                TheCards(V).BringToFront()
                ' PosX and PosY are Short, so the sum is rounded when stored: 370 + 0.75 = 370.75
                ' becomes 371, which gives a one-pixel offset per card.
                PosX = PosX + 0.75
                PosY = PosY + 0.75
                TheCards(V).Visible = True
            End If
        Next V
        ' DelayMS is left at 150 whenever the deck is redrawn, including the redraws in the middle
        ' of each dealing packet.
        DelayMS = 150
    End Sub
    ''' <summary>
    ''' Deals a packet of Num cards to East, one at a time; Num must be 3, 4 or 5, and any other
    ''' value deals nothing. Each card is drawn at random from the deck, given to East, animated by
    ''' TimerEast, and then the East column and the deck stack are redrawn before PauseIt.
    ''' </summary>
    Private Sub MoveCardEast(ByVal Num As Byte)
        'card is dealt out to the players 
        DelayMS = 5
        Select Case Num
            Case 3
                Dim V As Short
                ' Position is set before the timer starts, so when SortHandE runs after the
                ' animation it already places the new card in East's column.
                V = GetSingleCard()
                Cards(V).Position = Players.East
                ' The TimerEast Tick handler disables the timer when its animation ends, so this
                ' loop keeps the form responsive with DoEvents and moves on only after that tick
                ' has run.
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                ' The hand is redrawn only after the animation, so the card shows up in the column
                ' once the moving label has arrived.
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                'if goulash ( mad but possible)

            Case 4
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                PauseIt()
                SortHandE()
                SortDeck()
            Case 5
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.East
                TimerEast.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerEast.Enabled
                SortHandE()
                SortDeck()
                PauseIt()
        End Select
        DelayMS = 150
    End Sub

    ''' <summary>
    ''' Trumps depend only on the dealer seat: South gives Hearts, West Diamonds, North Clubs and
    ''' East Spades, and the label text and suit image are set to match. If Dealer holds any other
    ''' value, Trumps and both controls are left unchanged.
    ''' </summary>
    Public Sub DisplayTrumps()

        If Dealer = Players.South Then
            Trumps = Suits.Hearts
            LblTrumps.Visible = True
            LblTrumps.Text = "Hearts"
            ImgTrumps.Image = My.Resources.heart
            ImgTrumps.Visible = True
            Trumps = Suits.Hearts
        ElseIf Dealer = Players.West Then
            Trumps = Suits.Diamonds
            LblTrumps.Visible = True
            LblTrumps.Text = "Diamonds"
            ImgTrumps.Image = My.Resources.diamond
            ImgTrumps.Visible = True

        ElseIf Dealer = Players.North Then
            Trumps = Suits.Clubs
            LblTrumps.Visible = True
            LblTrumps.Text = "Clubs"
            ImgTrumps.Image = My.Resources.tref
            ImgTrumps.Visible = True

        ElseIf Dealer = Players.East Then
            Trumps = Suits.Spades
            LblTrumps.Visible = True
            LblTrumps.Text = "Spades"
            ImgTrumps.Image = My.Resources.spade
            ImgTrumps.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Lays North's cards in a row at y 51, from x 223 in 22-pixel steps in index order; with 13
    ''' cards the last ends at x 487.
    ''' </summary>
    Public Sub SortHandN()
        Dim V As Integer
        Dim CardPos As Short
        CardPos = 223
        For V = 1 To 52
            If Cards(V).Position = Players.North Then
                TheCards(V).Location = New Point(CardPos, 51)
                TheCards(V).BringToFront()
                CardPos = CardPos + 22
            End If
        Next V
    End Sub
    ''' <summary>
    ''' Swaps the bounds if they arrive reversed and then returns Random.Next(MinNumber, MaxNumber),
    ''' so RandomNumber(3, 0) becomes Next(0, 3). A new Random is built on every call, seeded from
    ''' the current millisecond.
    ''' </summary>
    Private Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 1) As Integer
        ' by default, MinNumber = 1
        Dim RandomData As New Random(Date.Now.Millisecond) ' get random values
        If MinNumber > MaxNumber Then
            Dim t As Integer = MinNumber
            MinNumber = MaxNumber
            MaxNumber = t
        End If

        Return RandomData.Next(MinNumber, MaxNumber)

    End Function

    ''' <summary>
    ''' Same per-card sequence as the East packet routine, but for North, using TimerNorth and
    ''' SortHandN; Num chooses a packet of 3, 4 or 5 cards.
    ''' </summary>
    Private Sub MoveCardNorth(Num As Byte)

        'card is dealt out to the players 
        DelayMS = 5
        Select Case Num
            Case 3

                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                SortDeck()
            Case 4

                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                PauseIt()
                SortHandN()
                SortDeck()
            Case 5
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.North
                TimerNorth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerNorth.Enabled
                SortHandN()
                SortDeck()
                PauseIt()

        End Select

        DelayMS = 150
    End Sub

    ''' <summary>
    ''' Picks a random card index still in the deck by rejection: it keeps drawing until it hits a
    ''' card whose Position is TheDeck, so at least one card must remain there or it never returns.
    ''' The full deal takes exactly 52 cards, so the last draw still finds one.
    ''' </summary>
    Private Function GetSingleCard() As Short

        'gets individual card

        Dim V As Integer
        Dim Result As Boolean = False
DoItAgain:
        If Not Result Then
            ' Rnd is at least 0 and below 1, so Rnd() * 52 is below 52, and CInt rounds it to the
            ' nearest whole number in 0 to 52; for example, 0.995 * 52 = 51.74 rounds to 52.
            V = CInt(Rnd() * 52)
            ' Index 0 is rejected because cards are numbered 1 to 52, and a card that has already
            ' been dealt is rejected too; in both cases control jumps back for a fresh draw.
            If V = 0 OrElse Cards(V).Position <> Players.TheDeck Then GoTo DoItAgain
            ' Assigning to the function name sets the value that is returned.
            GetSingleCard = CShort(V)
            Result = True
        End If
    End Function

    ''' <summary>
    ''' Mirrors the East column on the left side at x 130, with y starting at 83 and stepping 22 per
    ''' card, and leaves DelayMS at 125.
    ''' </summary>
    Public Sub SortHandW()
        Dim V As Short
        Dim CardPos As Short
        CardPos = 83
        For V = 1 To 52
            If Cards(V).Position = Players.West Then
                TheCards(V).Location = New Point(130, CardPos)
                TheCards(V).BringToFront()
                CardPos = CardPos + 22
            End If
        Next V
        DelayMS = 125
    End Sub
    ''' <summary>
    ''' West counterpart of the packet routines, animated by TimerWest and laid out by SortHandW;
    ''' Num again picks 3, 4 or 5 cards.
    ''' </summary>
    Private Sub MoveCardWest(Num As Byte)
        'card is dealt out to the players 
        DelayMS = 5

        Select Case Num
            Case 3

                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()

            Case 4

                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()

            Case 5
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.West
                TimerWest.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerWest.Enabled
                SortHandW()
                SortDeck()
                PauseIt()

        End Select

        DelayMS = 150
    End Sub

    ''' <summary>
    ''' Appends s to the status box and then WhiteSpace line breaks; a count of zero or less adds
    ''' none. For example, UpdateStatus("Bid", 2) appends the text followed by two CR-LF pairs.
    ''' </summary>
    Public Sub UpdateStatus(ByVal s As String, Optional ByVal WhiteSpace As Integer = 1)
        ' Prints and object (string number etc) to the status window and
        ' adds white space if necessary.
        StatusArea.AppendText(s)
        If WhiteSpace > 0 Then
            Dim I As Integer
            For I = 1 To WhiteSpace
                StatusArea.AppendText(vbCrLf)
            Next I
        End If
        ' Update repaints the box at once, so the text shows even while the caller is still busy
        ' and has not returned to the message loop.
        StatusArea.Update()
    End Sub
    ''' <summary>
    ''' Lays South's cards along the bottom at y 460, from x 115 in 40-pixel steps, wider than the
    ''' other hands; with 13 cards the last ends at x 595.
    ''' </summary>
    Public Sub SortHandS()
        Dim V As Integer
        Dim CardPos As Short
        CardPos = 115
        For V = 1 To 52
            If Cards(V).Position = Players.South Then
                TheCards(V).Location = New Point(CardPos, 460)
                ' Faces are shown only once DealOver is true, so during the deal South's cards
                ' stay as backs; DealTheCards calls this again after setting the flag, which turns
                ' them face up.
                If DealOver = True Then
                    TheCards(V).Image = Cards(V).CardImage
                Else
                    TheCards(V).Image = My.Resources.CardBack
                End If
                TheCards(V).BringToFront()
                CardPos = CardPos + 40
            End If
        Next V
    End Sub
    ''' <summary>
    ''' South counterpart of the packet routines, using TimerSouth and SortHandS for packets of 3, 4
    ''' or 5 cards.
    ''' </summary>
    Private Sub MoveCardSouth(Num As Byte)
        'card is dealt out to the players 
        DelayMS = 5
        Select Case Num
            Case 3
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()

            Case 4
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()

            Case 5
                Dim V As Short
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
                V = GetSingleCard()
                Cards(V).Position = Players.South
                TimerSouth.Enabled = True
                Do
                    Application.DoEvents()
                Loop While TimerSouth.Enabled
                SortHandS()
                SortDeck()
                PauseIt()
        End Select
    End Sub
    ''' <summary>
    ''' Deals all 52 cards in packets, clockwise, starting with the player after the dealer (West,
    ''' North, East, South when South deals). Without goulash there are four rounds of 3-card
    ''' packets in which one player per round gets 4 instead, and that seat moves on by one each
    ''' round: each hand gets 4 + 3 + 3 + 3 = 13, and 4 x 4 + 12 x 3 = 52 cards. With Goulash set
    ''' there is one round of 3 and then two rounds of 5: 3 + 5 + 5 = 13 per hand and 12 + 40 = 52
    ''' in all.
    ''' </summary>
    Public Sub DealTheCards()
        ' Cleared first so SortHandS keeps South's cards face down while they are being dealt.
        DealOver = False
        ' Trumps are fixed from Dealer before any card moves.
        DisplayTrumps()
        If Goulash = False Then
            Select Case Dealer
                Case Players.South
                    MoveCardWest(4)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(4)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(4)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(4)
                Case Players.West
                    MoveCardNorth(4)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(4)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(4)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(4)

                Case Players.North
                    MoveCardEast(4)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(4)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(4)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(4)

                Case Players.East
                    MoveCardSouth(4)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(4)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(4)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(4)
            End Select
        Else 'goulash
            Select Case Dealer
                Case Players.South
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                Case Players.West
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)

                Case Players.North
                    MoveCardEast(3)
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)

                Case Players.East
                    MoveCardSouth(3)
                    MoveCardWest(3)
                    MoveCardNorth(3)
                    MoveCardEast(3)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
                    MoveCardSouth(5)
                    MoveCardWest(5)
                    MoveCardNorth(5)
                    MoveCardEast(5)
            End Select

        End If

        ' DealOver is set before SortHandS, which is what turns South's cards face up; Bids is
        ' called only after all 52 cards are out.
        DealOver = True
        SortHandS()
        Bids()
        DelayMS = 150
    End Sub


    ''' <summary>
    ''' Creates the 52 picture boxes and puts every card back in the deck. Tag holds the card index
    ''' so card_Click can map a click back to Cards, and setting Parent to the form is what places
    ''' each box on the table.
    ''' </summary>
    Public Sub SortPlacePack()
        Dim PosY, PosX As Short
        Dim V As Integer

        PosX = 370
        PosY = 270

        For V = 1 To 52
            Card = New System.Windows.Forms.PictureBox
            Cards(V).Position = Players.TheDeck
            Card.Location = New Point(PosX, PosY)
            ' Steps up and left, the opposite of SortDeck: 370 - 0.75 = 369.25 is rounded to 369
            ' when stored in the Short, so each box sits one pixel further up and left.
            PosX = PosX - 0.75
            PosY = PosY - 0.75
            Card.Image = My.Resources.CardBack
            Card.Size = New System.Drawing.Size(72, 96)
            Card.Tag = V
            Card.Parent = Me
            ' Every box shares one click handler, and ownership of the card is checked there.
            AddHandler Card.Click, AddressOf card_Click
            TheCards(V) = Card
        Next V
    End Sub

    ''' <summary>
    ''' Handles South playing a card. PlayerToStart fixes South's place in the trick: leading is
    ''' slot 1, after West it is 4, after North 3, and otherwise (East leads) 2. The card index goes
    ''' into the matching FirstCard to FourthCard field, and PlayEm receives that slot number.
    ''' </summary>
    Private Sub card_Click(sender As Object, e As EventArgs)
        Dim Cardno As Integer
        ' Clicks made while PlayersTurn is false are ignored, so the hand cannot be played out of
        ' turn.
        If (PlayersTurn = False) Then

            Return
        End If
        ' Tag was set to the card index in SortPlacePack; reading it through Object relies on late
        ' binding.
        Cardno = CInt(sender.Tag)
        ' Cards held by another player or still in the deck are ignored.
        If Cards(Cardno).Position <> Players.South Then
            Exit Sub
        End If
        ' When South leads there is no suit to follow, so any card in the hand is accepted.
        If PlayerToStart = Players.South Then
            FirstCard = CShort(Cardno)
            TheCards(FirstCard).Visible = False
            SortHandS()
            PlayEm(Players.South, 1)
            ActionCompleted = True
        ElseIf PlayerToStart = Players.West Then
            ' Follow-suit rule: if South holds any card of the suit led by FirstCard and clicks a
            ' different suit, the play is refused and the turn stays open for another click. If
            ' South has no card of the led suit, any card is accepted.
            If (CheckHasSuit(Players.South, Cards(FirstCard).TheSuit) AndAlso (Cards(Cardno).TheSuit <> Cards(FirstCard).TheSuit)) Then
                LblInfo.Text = My.Settings.Sname & " sorry, you must follow suit. Please try again."
            Else
                FourthCard = CShort(Cardno)

                ' Hiding the box and running SortHandS again closes the gap the played card leaves
                ' in South's row.
                TheCards(FourthCard).Visible = False
                SortHandS()
                LblInfo.Text = ""
                PlayEm(Players.South, 4)
                ' ActionCompleted is set only when a card is accepted; a refused card leaves it
                ' unchanged.
                ActionCompleted = True
            End If
        ElseIf PlayerToStart = Players.North Then
            If (CheckHasSuit(Players.South, Cards(FirstCard).TheSuit) AndAlso (Cards(Cardno).TheSuit <> Cards(FirstCard).TheSuit)) Then
                LblInfo.Text = My.Settings.Sname & " sorry, you must follow suit. Please try again."
            Else
                ThirdCard = CShort(Cardno)
                TheCards(ThirdCard).Visible = False
                SortHandS()
                LblInfo.Text = ""
                PlayEm(Players.South, 3)
                ActionCompleted = True
            End If
        Else
            If (CheckHasSuit(Players.South, Cards(FirstCard).TheSuit) AndAlso (Cards(Cardno).TheSuit <> Cards(FirstCard).TheSuit)) Then
                LblInfo.Text = My.Settings.Sname & " sorry, you must follow suit. Please try again."
            Else
                SecondCard = CShort(Cardno)

                TheCards(SecondCard).Visible = False
                SortHandS()
                LblInfo.Text = ""
                PlayEm(Players.South, 2)
                ActionCompleted = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every close, including the Exit menu item, asks for confirmation. Yes disposes the form,
    ''' exits the application and ends the process with End; No cancels the close, so the table
    ''' stays open.
    ''' </summary>
    Private Sub Table_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Response As MsgBoxResult
        Response = MsgBox(My.Settings.Sname & " do you really wish to close the whole program?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm closure")
        ' here you get the response
        If Response = MsgBoxResult.Yes Then
            Me.Dispose()
            Application.Exit()
            End

        ElseIf Response = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The order of startup steps matters. SortPlacePack must create the picture boxes before
    ''' SortDeck lays out TheCards, and Randomize must run before any deal draws with Rnd.
    ''' </summary>
    Private Sub Table_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Dregister As Register
        If My.Settings.Registered = False Then
            Dregister = New Register()
            Dregister.ShowDialog()
        End If
        ' Registered is read again because the registration dialog can change it while it is open.
        If My.Settings.Registered = True Then
            SpecialAfterRegistrationOfferToolStripMenuItem.Enabled = True
        End If
        PrintUnits()
        StatusArea.Clear()
        'Allocate printable names to numerically valued cards.
        NameCards()
        LblDetailsBidWinner.Left = 326
        LblDetailsBidWinner.Top = 431
        SortPlacePack()
        PlayShuffle()                         'shuffles the deck by moving cards to change the sort
        SortDeck()
        GetThePicCard()

        StatusArea.Clear()

        ' Randomize seeds Rnd, which GetSingleCard uses to pick every dealt card.
        Randomize()                          'random starter for Rnd function
        ' RandomNumber swaps the reversed bounds, so this is Random.Next(0, 3), cast to a Players
        ' value for the first dealer.
        Dealer = CType(RandomNumber(3, 0), Players)

        DelayMS = 150
        LblInfo.Text = My.Settings.Sname & " welcome to another session of Solo Whist. Just press F2 for new game or use the Menu."

    End Sub
    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Help.Show()
    End Sub
    Private Sub AboutToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        AboutBox1.Show()
    End Sub
    ''' <summary>
    ''' The value InputBox returns is saved as it is, including the result of cancelling the prompt,
    ''' and PrintUnits then runs as it does at startup.
    ''' </summary>
    Private Sub EnterNorthNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnterNorthNameToolStripMenuItem.Click
        Dim Np As String
        Dim Prompt As String = "Please enter North name."
        Np = InputBox(Prompt)
        My.Settings.NName = Np
        My.Settings.Save()
        PrintUnits()
    End Sub
    ''' <summary>
    ''' Same pattern as the North name handler, for the name used in South's messages.
    ''' </summary>
    Private Sub EnterYourNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnterYourNameToolStripMenuItem.Click
        Dim Sn As String
        Dim Prompt As String = "Please enter your name."
        Sn = InputBox(Prompt)
        My.Settings.Sname = Sn
        My.Settings.Save()
        PrintUnits()
    End Sub
    ''' <summary>
    ''' Same pattern, storing the West name.
    ''' </summary>
    Private Sub EnterWestNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnterWestNameToolStripMenuItem.Click
        Dim Wn As String
        Dim Prompt As String = "Please enter West name."
        Wn = InputBox(Prompt)
        My.Settings.Wname = Wn
        My.Settings.Save()
        PrintUnits()
    End Sub
    ''' <summary>
    ''' Same pattern, storing the East name.
    ''' </summary>
    Private Sub EnterEastNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnterEastNameToolStripMenuItem.Click
        Dim En As String
        Dim Prompt As String = "Please enter East name"
        En = InputBox(Prompt)
        My.Settings.Ename = En
        My.Settings.Save()
        PrintUnits()
    End Sub
    ''' <summary>
    ''' Only an explicit Yes clears the four saved scores; No and Cancel change nothing. The score
    ''' labels are rebuilt as name, colon and points, so each one shows its name followed by ":0".
    ''' </summary>
    Private Sub StatisticsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        Dim ResultAnswer As DialogResult
        ResultAnswer = MessageBox.Show(My.Settings.Sname & " are you sure you wish to delete all the game Units made so far?", "Confirm deletion of game startistics.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ResultAnswer = DialogResult.Yes Then
            My.Settings.PointsN = 0
            My.Settings.PointsS = 0
            My.Settings.PointsW = 0
            My.Settings.PointsE = 0
            LblSUnits.Text = My.Settings.Sname & ":" & My.Settings.PointsS
            LblWUnits.Text = My.Settings.Wname & ":" & My.Settings.PointsW
            LblEUnits.Text = My.Settings.Ename & ":" & My.Settings.PointsE
            LblNUnits.Text = My.Settings.NName & ":" & My.Settings.PointsN
            My.Settings.Save()
        End If

    End Sub
    Private Sub ExitToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        ' Closing asks for confirmation in Table_FormClosing, which ends the program on Yes.
        Me.Close()
    End Sub
    ''' <summary>
    ''' While a game is in progress only Yes goes on; No, Cancel or closing the box returns without
    ''' starting. With no game in progress, PlayTheGame is called straight away.
    ''' </summary>
    Private Sub NewGameToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewGameToolStripMenuItem1.Click
        Dim ResultAnswer As DialogResult
        If GameStarted Then
            ResultAnswer = MessageBox.Show(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to start a new one?", "Confirm you wish to start a new game.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ResultAnswer <> DialogResult.Yes Then
                Return

            End If
        End If
        PlayTheGame()
    End Sub
    ''' <summary>
    ''' Runs the whole deal animation inside one tick: LblDummy starts at the table centre (383,
    ''' 255) and moves down 5 pixels per step, repainted each time, until Top reaches 475, which
    ''' takes 44 steps. Disabling the timer is what releases the DoEvents wait in the South packet
    ''' routine; the label is then hidden and put back at the centre.
    ''' </summary>
    Private Sub TimerSouth_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSouth.Tick
        LblDummy.Left = 383
        LblDummy.Top = 255
        LblDummy.Visible = True
        Do
            LblDummy.Location = New Point(LblDummy.Location.X, LblDummy.Location.Y + 5)
            LblDummy.BringToFront()
            LblDummy.Update()
        Loop While LblDummy.Top < 475
        TimerSouth.Enabled = False
        LblDummy.Visible = False
        LblDummy.Location = New Point(383, 255)
        ' Background play returns at once, so the next card can be dealt while the sound is still
        ' playing.
        My.Computer.Audio.Play(My.Resources.CardDeal1, AudioPlayMode.Background)

    End Sub
    ''' <summary>
    ''' Same animation towards West: Left falls from 383 in 5-pixel steps while it is above 147, so
    ''' it stops after 48 steps at 143.
    ''' </summary>
    Private Sub TimerWest_Tick(sender As System.Object, e As System.EventArgs) Handles TimerWest.Tick
        LblDummy.Left = 383
        LblDummy.Top = 255
        LblDummy.Visible = True
        Do
            LblDummy.Location = New Point(LblDummy.Location.X - 5, LblDummy.Location.Y)
            LblDummy.BringToFront()
            LblDummy.Update()
        Loop While LblDummy.Left > 147
        TimerWest.Enabled = False
        LblDummy.Visible = False
        LblDummy.Location = New Point(383, 255)
        My.Computer.Audio.Play(My.Resources.CardDeal1, AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Same animation towards North: Top falls from 255 while it is above 78, so it stops after 36
    ''' steps at 75.
    ''' </summary>
    Private Sub TimerNorth_Tick(sender As System.Object, e As System.EventArgs) Handles TimerNorth.Tick
        LblDummy.Left = 383
        LblDummy.Top = 255
        LblDummy.Visible = True
        Do
            LblDummy.Location = New Point(LblDummy.Location.X, LblDummy.Location.Y - 5)
            LblDummy.BringToFront()
            LblDummy.Update()
        Loop While LblDummy.Top > 78
        TimerNorth.Enabled = False
        LblDummy.Visible = False
        LblDummy.Location = New Point(383, 255)
        My.Computer.Audio.Play(My.Resources.CardDeal1, AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Same animation towards East: Left rises from 383 while it is below 527, so it stops after 29
    ''' steps at 528.
    ''' </summary>
    Private Sub TimerEast_Tick(sender As System.Object, e As System.EventArgs) Handles TimerEast.Tick
        LblDummy.Left = 383
        LblDummy.Top = 255
        LblDummy.Visible = True
        Do
            LblDummy.Location = New Point(LblDummy.Location.X + 5, LblDummy.Location.Y)
            LblDummy.BringToFront()
            LblDummy.Update()
        Loop While LblDummy.Left < 527
        TimerEast.Enabled = False
        LblDummy.Visible = False
        LblDummy.Location = New Point(383, 255)
        My.Computer.Audio.Play(My.Resources.CardDeal1, AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Sets the shared ActionCompleted flag and hides the button until it is shown again.
    ''' </summary>
    Private Sub CmdNextTrick_Click(sender As System.Object, e As System.EventArgs) Handles CmdNextTrick.Click
        ActionCompleted = True
        CmdNextTrick.Visible = False
    End Sub
    ''' <summary>
    ''' Shows a fixed informational message; no setting or game state is changed.
    ''' </summary>
    Private Sub SpecialAfterRegistrationOfferToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SpecialAfterRegistrationOfferToolStripMenuItem.Click
        MessageBox.Show(" We are happy to offer our registered customers 10% of any other game they would like to order from our site. " &
  "Just got to http://cardgames.example/cardsfun and download a game to try. " &
  "Should you then wish to register the game enter the following in the coupon space provided: CARD-OFFER.", "Special Offer", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
