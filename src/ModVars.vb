''' <summary>
''' Shared state of the game: the seats, suits and card values, the 52 cards and their controls, the
''' bid flags of the four seats (index 0 South, 1 West, 2 North, 3 East) and the current trick.
''' </summary>
Module ModVars

    ''' <summary>
    ''' The four seats in clockwise order from South, and TheDeck for cards not in any hand.
    ''' </summary>
    Public Enum Players
        South = 0
        West = 1
        North = 2
        East = 3
        TheDeck = 4
    End Enum

    ''' <summary>
    ''' The suits in card index order: 1-13 clubs, 14-26 diamonds, 27-39 hearts, 40-52 spades.
    ''' NoSuit stands for no trumps.
    ''' </summary>
    Public Enum Suits
        Clubs = 0
        Diamonds = 1
        Hearts = 2
        Spades = 3
        NoSuit = 4
    End Enum

    Public Enum ValueForPlaying
        Two = 2
        Three = 3
        Four = 4
        Five = 5
        Six = 6
        Seven = 7
        Eight = 8
        Nine = 9
        Ten = 10
        Jack = 11
        Queen = 12
        King = 13
        Ace = 14
    End Enum

    Public Structure PlayingCard
        Public Position As Players
        Public TheSuit As Suits
        Public Value As ValueForPlaying
        Public CardPlayed As Boolean
        Public CardImage As Image
        ''' <summary>The card's short printable name, such as 10H or QS.</summary>
        Public CardName As String
    End Structure

    ' Cards and their controls are indexed 1 to 52.
    Public Cards(52) As PlayingCard
    Public TheCards(52) As PictureBox
    Public Card As PictureBox

    Public SoloBid(3) As Boolean
    Public Misere(3) As Boolean
    Public AbundanceOpen(3) As Boolean
    Public AbundanceTrumps(3) As Boolean
    Public MisereOpen(3) As Boolean
    Public AbundanceDeclared(3) As Boolean
    Public Pass(3) As Boolean
    Public BidMade(3) As Boolean

    Public Dealer As Players
    Public Bidder As Players
    Public BidWinner As Players
    Public PlayerToStart As Players
    Public PlayingFirst As Players
    Public PlayingSecond As Players
    Public PlayingThird As Players
    Public PlayingFourth As Players
    Public Trumps As Suits
    Public TempTrumps As Suits = Suits.NoSuit

    ' The card indices of the current trick, -1 while unplayed.
    Public FirstCard As Short = -1
    Public SecondCard As Short = -1
    Public ThirdCard As Short = -1
    Public FourthCard As Short = -1
    Public BiddersCard As Short

    Public GameStarted As Boolean
    Public Goulash As Boolean
    Public DealOver As Boolean
    Public PlayersTurn As Boolean
    Public ActionCompleted As Boolean
    Public DelayMS As Integer = 150

    ''' <summary>
    ''' Waits DelayMS milliseconds while the window stays live.
    ''' </summary>
    Public Sub PauseIt()
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do While Watch.ElapsedMilliseconds < DelayMS
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Public Sub PlayBeep()
        Beep()
    End Sub

    ''' <summary>
    ''' Waits until one of South's actions (a bid, a card, Carry On) sets ActionCompleted, then
    ''' clears it for the next wait.
    ''' </summary>
    Public Sub DoEventAction()
        Do Until ActionCompleted
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
        ActionCompleted = False
    End Sub

End Module
