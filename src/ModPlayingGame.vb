''' <summary>
''' The course of a hand: the new deal, each card played, the winner of each trick and the result
''' of the contract with the units it moves.
''' </summary>
Module ModPlayingGame

    ' Tricks taken this hand, one count a seat, indexed as the bid flags.
    Public TricksWon(3) As Byte

    ''' <summary>
    ''' Starts a hand: clears the bids and the tricks, puts every card back in the deck and lays it
    ''' out face down, passes the deal to the next seat clockwise and deals. Goulash, set by Bids
    ''' after an all-pass, makes the deal a goulash.
    ''' </summary>
    Public Sub PlayTheGame()
        GameStarted = True
        For x As Integer = 0 To 3
            SoloBid(x) = False
            Misere(x) = False
            AbundanceOpen(x) = False
            AbundanceTrumps(x) = False
            MisereOpen(x) = False
            AbundanceDeclared(x) = False
            Pass(x) = False
            BidMade(x) = False
            TricksWon(x) = 0
        Next
        TempTrumps = Suits.NoSuit
        For V As Integer = 1 To 52
            Cards(V).Position = Players.TheDeck
            Cards(V).CardPlayed = False
        Next
        With Table
            For x As Integer = 0 To 3
                PlayedLabel(CType(x, Players)).Visible = False
            Next
            .CmdNextTrick.Visible = False
            Dealer = CType((Dealer + 1) Mod 4, Players)
            .DealerSouth.Visible = (Dealer = Players.South)
            .DealerWest.Visible = (Dealer = Players.West)
            .DealerNorth.Visible = (Dealer = Players.North)
            .DealerEast.Visible = (Dealer = Players.East)
            PlayerToStart = CType((Dealer + 1) Mod 4, Players)
            .StatusArea.Clear()
            PrintUnits()
            .SortDeck()
            .DealTheCards()
        End With
    End Sub

    ''' <summary>
    ''' Plays for Who the card held in the trick slot Slot, 1 to 4 for FirstCard to FourthCard: the
    ''' card leaves the hand and its face shows in the seat's played label.
    ''' </summary>
    Public Sub PlayEm(ByVal Who As Players, ByVal Slot As Byte)
        Dim C As Short = Choose(Slot, FirstCard, SecondCard, ThirdCard, FourthCard)
        ' South's turn ends with the card, so a second click in the pause below plays nothing.
        If Who = Players.South Then PlayersTurn = False
        Cards(C).CardPlayed = True
        ' A played card goes back to the deck; the next deal stacks it again.
        Cards(C).Position = Players.TheDeck
        TheCards(C).Visible = False
        If Who = Bidder Then BiddersCard = C
        Dim Shown As Label = PlayedLabel(Who)
        Shown.Image = Cards(C).CardImage
        Shown.Visible = True
        Shown.BringToFront()
        Table.UpdateStatus(SeatName(Who) & ": " & Cards(C).CardName)
        Select Case Who
            Case Players.South
                Table.SortHandS()
            Case Players.West
                Table.SortHandW()
            Case Players.North
                Table.SortHandN()
            Case Players.East
                Table.SortHandE()
        End Select
        PauseIt()
    End Sub

    ''' <summary>
    ''' Gives the trick to the highest trump played, else to the highest card of the suit led, and
    ''' waits for Carry On. The winner leads the next trick; after the thirteenth the hand ends.
    ''' </summary>
    Public Sub CheckWinnerOfTrick()
        Dim Slots() As Short = {FirstCard, SecondCard, ThirdCard, FourthCard}
        Dim Best As Short = FirstCard
        Dim Place As Integer = 0
        For i As Integer = 1 To 3
            Dim C As Short = Slots(i)
            If Cards(C).TheSuit = Cards(Best).TheSuit Then
                If Cards(C).Value > Cards(Best).Value Then
                    Best = C
                    Place = i
                End If
            ElseIf Cards(C).TheSuit = Trumps Then
                Best = C
                Place = i
            End If
        Next
        Dim Winner As Players = CType((PlayerToStart + Place) Mod 4, Players)
        TricksWon(Winner) += 1
        ' The goulash deal is over once a trick has been played.
        Goulash = False
        Table.LblInfo.Text = SeatName(Winner) & " wins the trick. Press Carry On."
        Table.UpdateStatus(SeatName(Winner) & " wins the trick.")
        Table.CmdNextTrick.Visible = True
        Table.CmdNextTrick.BringToFront()
        DoEventAction()
        For x As Integer = 0 To 3
            PlayedLabel(CType(x, Players)).Visible = False
        Next
        PlayerToStart = Winner
        If TricksWon(0) + TricksWon(1) + TricksWon(2) + TricksWon(3) = 13 Then
            EndOfHand()
        Else
            ' Every kind of misère is played with the losing strategies, as Bids chooses.
            PlayTrick(PlayerToStart, Not MisereContract())
        End If
    End Sub

    ''' <summary>
    ''' Settles the bidder's contract by its trick target: the bidder gains three times the unit and
    ''' each other seat pays one unit when it is made, and the reverse when it fails.
    ''' </summary>
    Public Sub EndOfHand()
        Dim Contract As String
        Dim Made As Boolean
        Dim Unit As Integer
        Dim Taken As Byte = TricksWon(Bidder)
        If SoloBid(Bidder) Then
            Contract = "Solo"
            Made = Taken >= 5
            Unit = 1
        ElseIf Misere(Bidder) Then
            Contract = "Misère"
            Made = Taken = 0
            Unit = 2
        ElseIf AbundanceOpen(Bidder) Then
            Contract = "Abundance Open"
            Made = Taken >= 9
            Unit = 3
        ElseIf AbundanceTrumps(Bidder) Then
            Contract = "Abundance Trumps"
            Made = Taken >= 9
            Unit = 3
        ElseIf MisereOpen(Bidder) Then
            Contract = "Misère Open"
            Made = Taken = 0
            Unit = 4
        Else
            Contract = "Abundance Declared"
            Made = Taken = 13
            Unit = 6
        End If
        If Not Made Then Unit = -Unit
        For x As Integer = 0 To 3
            AddUnits(CType(x, Players), If(x = Bidder, 3 * Unit, -Unit))
        Next
        My.Settings.Save()
        PrintUnits()
        Dim Result As String = SeatName(Bidder) & If(Made, " made ", " lost ") & Contract & " with " & Taken & " tricks."
        Table.LblInfo.Text = Result & " Press F2 for a new game."
        Table.UpdateStatus(Result)
        GameStarted = False
    End Sub

    Private Sub AddUnits(ByVal Who As Players, ByVal Units As Integer)
        Select Case Who
            Case Players.South
                My.Settings.PointsS += Units
            Case Players.West
                My.Settings.PointsW += Units
            Case Players.North
                My.Settings.PointsN += Units
            Case Players.East
                My.Settings.PointsE += Units
        End Select
    End Sub

    ''' <summary>
    ''' Shows the four names on the table and, with their units, in the Units Gained box, and the
    ''' three rival names on the bidding form.
    ''' </summary>
    Public Sub PrintUnits()
        With Table
            .LblSname.Text = My.Settings.Sname
            .lblWname.Text = My.Settings.Wname
            .LbNName.Text = My.Settings.NName
            .LblEName.Text = My.Settings.Ename
            .LblSUnits.Text = My.Settings.Sname & ": " & My.Settings.PointsS
            .LblWUnits.Text = My.Settings.Wname & ": " & My.Settings.PointsW
            .LblNUnits.Text = My.Settings.NName & ": " & My.Settings.PointsN
            .LblEUnits.Text = My.Settings.Ename & ": " & My.Settings.PointsE
        End With
        FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname
        FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName
        FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename
    End Sub

    Private Function SeatName(ByVal Who As Players) As String
        Return Choose(Who + 1, My.Settings.Sname, My.Settings.Wname, My.Settings.NName, My.Settings.Ename)
    End Function

    Private Function PlayedLabel(ByVal Who As Players) As Label
        Return Choose(Who + 1, Table.SouthPlayed, Table.WestPlayed, Table.NorthPlayed, Table.EastPlayed)
    End Function

End Module
