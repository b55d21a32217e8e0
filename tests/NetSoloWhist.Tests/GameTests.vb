Imports NetSoloWhist

Public Class GameTests

    <Fact>
    Public Sub F2DealsThirteenEachMovesTheDealAndPlaysTheHandToItsResult()
        Ui.Run(Sub()
                   ShowTable()
                   Dim T As Table = TheTable()
                   Dealer = Players.North
                   Dim Before As Integer = Settings().PointsS + Settings().PointsW + Settings().PointsN + Settings().PointsE
                   Dim Held(4) As Integer
                   Dim Seen As Boolean = False
                   Using S As New Seat With {.Bid = "RBAbunDeclared"}
                       S.OnBidding = Sub()
                                         If Seen Then Return
                                         Seen = True
                                         For i As Integer = 1 To 52
                                             Held(Cards(i).Position) += 1
                                         Next
                                         Assert.Equal({13, 13, 13, 13, 0}, Held)
                                         Assert.All(TheCards.Skip(1), Sub(c) Assert.True(c.Visible))
                                         Assert.Equal(Players.East, Dealer)
                                         Assert.Equal(Players.South, PlayerToStart)
                                         Assert.True(T.DealerEast.Visible)
                                         Assert.False(T.DealerSouth.Visible Or T.DealerWest.Visible Or T.DealerNorth.Visible)
                                         Assert.Equal(Suits.Spades, Trumps)
                                         Assert.Equal("Spades", T.LblTrumps.Text)
                                         Assert.True(T.LblTrumps.Visible)
                                     End Sub
                       ' The last hand's cards are hidden, as PlayEm leaves them.
                       For i As Integer = 1 To 52
                           TheCards(i).Visible = False
                       Next
                       ' F2 is Play > New Game's shortcut key.
                       Assert.Equal(Keys.F2, T.NewGameToolStripMenuItem1.ShortcutKeys)
                       T.NewGameToolStripMenuItem1.PerformClick()
                   End Using
                   Assert.True(Seen)
                   Assert.False(GameStarted)
                   Assert.Equal(13, TricksWon.Sum(Function(x) CInt(x)))
                   Assert.Equal(Before, Settings().PointsS + Settings().PointsW + Settings().PointsN + Settings().PointsE)
                   Assert.Contains(" with ", T.LblInfo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WhenAllFourPassTheHandIsDealtAgainAsAGoulash()
        Ui.Run(Sub()
                   ShowTable()
                   ' No ace or king, 4-3-3-3, and a heart above six: each computer seat passes.
                   Dim Hands()() As Integer = {
                       New Integer() {1, 2, 3, 4, 14, 15, 16, 34, 27, 28, 40, 41, 42},
                       New Integer() {5, 6, 7, 8, 17, 18, 19, 35, 29, 30, 43, 44, 45},
                       New Integer() {9, 10, 11, 20, 21, 22, 23, 36, 31, 32, 46, 47, 48}}
                   LayOut(Players.South, 12, 13, 24, 25, 26, 33, 37, 38, 39, 49, 50, 51, 52)
                   For Seat As Integer = 0 To 2
                       For Each i As Integer In Hands(Seat)
                           Cards(i).Position = CType(Seat + 1, Players)
                       Next
                   Next
                   Dealer = Players.South
                   PlayerToStart = Players.West
                   Dim Rounds As Integer = 0
                   Using S As New Seat()
                       S.OnBidding = Sub()
                                         Rounds += 1
                                         If Rounds <> 2 Then Return
                                         Assert.True(Goulash)
                                         Assert.Equal(Players.West, Dealer)
                                         Assert.Equal(0, Enumerable.Range(1, 52).Count(Function(i) Cards(i).Position = Players.TheDeck))
                                         S.Bid = "RBAbunDeclared"
                                     End Sub
                       Bids()
                   End Using
                   Assert.Equal(2, Rounds)
                   Assert.False(Goulash)
                   Assert.Equal(13, TricksWon.Sum(Function(x) CInt(x)))
               End Sub)
    End Sub

    <Fact>
    Public Sub AComputerSeatBidsAbundanceDeclaredOnThirteenSpadesAndMisereOnLowCards()
        Ui.Run(Sub()
                   ShowTable()
                   LayOut(Players.West, Enumerable.Range(40, 13).ToArray())
                   GetTheBids(Players.West)
                   Assert.True(AbundanceDeclared(1))
                   Assert.False(AbundanceTrumps(1))
                   Assert.Equal(Players.West, Bidder)
                   Assert.Equal(Suits.NoSuit, Trumps)
                   Assert.Equal(Players.West, PlayerToStart)
                   Assert.Contains("Abundance Declared", Bidding().LblWestBid.Text)

                   ' 3C 2C, 4D 3D 2D, 5H-2H, 5S-2S: low in every suit.
                   LayOut(Players.West, 1, 2, 14, 15, 16, 27, 28, 29, 30, 40, 41, 42, 43)
                   GetTheBids(Players.West)
                   Assert.True(Misere(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub SouthsBidIsRefusedUnderAnEqualBidAndAHigherOneWithdrawsTheRivals()
        Ui.Run(Sub()
                   ShowTable()
                   LayOut(Players.South, 1, 2, 3)
                   SoloBid(2) = True
                   BidMade(2) = True
                   Bidder = Players.North
                   Using S As New Seat With {.Bid = "RBSolo"}
                       Bidding().ShowDialog()
                       Assert.Equal({"Higher Bid Made"}, S.Captions)
                   End Using
                   Assert.True(SoloBid(2))
                   Assert.False(SoloBid(0))
                   Assert.True(Pass(0))
                   Assert.Equal(Players.North, Bidder)

                   Using S As New Seat With {.Bid = "RBMisere"}
                       Bidding().ShowDialog()
                   End Using
                   Assert.True(Misere(0))
                   Assert.False(SoloBid(2))
                   Assert.True(Pass(2))
                   Assert.Equal(Players.South, Bidder)
                   Assert.Equal(Suits.NoSuit, Trumps)

                   LayOut(Players.South, 1, 2, 3)
                   MisereOpen(2) = True
                   BidMade(2) = True
                   Using S As New Seat With {.Bid = "RBAbunDeclared"}
                       Bidding().ShowDialog()
                   End Using
                   Assert.True(AbundanceDeclared(0))
                   Assert.False(MisereOpen(2))
                   Assert.True(Pass(2))
               End Sub)
    End Sub

    ''' <summary>
    ''' Plays the last trick of a hand led by West, with South's solo standing, and returns the
    ''' seat that won it.
    ''' </summary>
    Private Shared Function LastTrick(ByVal Trump As Suits, ByVal West As Short, ByVal North As Short, ByVal East As Short, ByVal South As Short) As Players
        LayOut(Players.TheDeck)
        SoloBid(0) = True
        Bidder = Players.South
        Trumps = Trump
        PlayerToStart = Players.West
        FirstCard = West : SecondCard = North : ThirdCard = East : FourthCard = South
        For x As Integer = 0 To 3
            TricksWon(x) = 3
        Next
        Using New Seat()
            CheckWinnerOfTrick()
        End Using
        Dim Winner As Players = PlayerToStart
        Assert.Equal(4, CInt(TricksWon(Winner)))
        Return Winner
    End Function

    <Fact>
    Public Sub TheTrickGoesToTheHighestTrumpElseTheHighestOfTheSuitLedAndItsWinnerLeads()
        Ui.Run(Sub()
                   ShowTable()
                   ' KC led, AC, 2H, 3C with hearts trumps: East's small trump wins.
                   Assert.Equal(Players.East, LastTrick(Suits.Hearts, 12, 13, 28, 2))
                   ' 5C led, AC, AS, KC: the spade ace is neither trump nor the suit led.
                   Assert.Equal(Players.North, LastTrick(Suits.Hearts, 4, 13, 52, 12))
                   ' 5C led, AH, 9C, 2S with no trumps: only clubs count.
                   Assert.Equal(Players.East, LastTrick(Suits.NoSuit, 4, 39, 8, 41))
                   Assert.False(TheTable().CmdNextTrick.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Deals Hand to the next seat of a trick South led with the cards in Trick, and returns the
    ''' card that seat plays under a contract to win, with hearts trumps, or under a misère.
    ''' </summary>
    Private Shared Function CardPlayedBy(ByVal Win As Boolean, ByVal TheBidder As Players, ByVal Hand() As Integer, ParamArray Trick() As Integer) As Short
        Dim Who As Players = CType(Trick.Length, Players)
        LayOut(Who, Hand)
        Bidder = TheBidder
        Trumps = If(Win, Suits.Hearts, Suits.NoSuit)
        PlayerToStart = Players.South
        PlayingFirst = Players.South : PlayingSecond = Players.West : PlayingThird = Players.North : PlayingFourth = Players.East
        FirstCard = Trick(0)
        SecondCard = If(Trick.Length > 1, Trick(1), -1)
        ThirdCard = If(Trick.Length > 2, Trick(2), -1)
        FourthCard = -1
        If TheBidder < Trick.Length Then BiddersCard = Trick(TheBidder)
        If Win Then PlayCardWin(Who, CByte(Trick.Length + 1)) Else PlayCardLose(Who, CByte(Trick.Length + 1))
        Return Choose(Trick.Length + 1, FirstCard, SecondCard, ThirdCard, FourthCard)
    End Function

    <Fact>
    Public Sub InAContractToWinTheComputerSeatsBeatTheCardThatIsWinning()
        Ui.Run(Sub()
                   ShowTable()
                   ' 5C led, West bids and is winning with 10C: North beats it with QC, not 2C.
                   Assert.Equal(11S, CardPlayedBy(True, Players.West, {1, 11}, 4, 9))
                   ' West discards AD: North, the bidder, can still win with KC.
                   Assert.Equal(12S, CardPlayedBy(True, Players.North, {1, 12}, 4, 26))
                   ' West discards AD and North's 10C is over the lead: East, the bidder, beats it.
                   Assert.Equal(11S, CardPlayedBy(True, Players.East, {1, 11}, 4, 26, 9))
                   ' As a defender, East beats North's 10C the same way.
                   Assert.Equal(11S, CardPlayedBy(True, Players.North, {1, 11}, 4, 26, 9))
                   ' West ruffs with QH over North's 3H: East, void in clubs, keeps its trump.
                   Assert.Equal(14S, CardPlayedBy(True, Players.North, {14, 30}, 4, 37, 28))
               End Sub)
    End Sub

    <Fact>
    Public Sub InAMisereTheBidderPlaysUnderAndTheDefendersLeaveItsCardOnTop()
        Ui.Run(Sub()
                   ShowTable()
                   ' 5C led, West discards AD, North 3C: East, the bidder, plays 4C, not 10C.
                   Assert.Equal(3S, CardPlayedBy(False, Players.East, {3, 9}, 4, 26, 2))
                   ' West, the bidder, is under North's 10C: East follows suit with 2C, not AD.
                   Assert.Equal(1S, CardPlayedBy(False, Players.West, {1, 26}, 4, 7, 9))
                   ' West's 8C is on top after North's discard: East stays under it.
                   Assert.Equal(5S, CardPlayedBy(False, Players.West, {5, 11}, 4, 7, 14))
                   ' North's 8C is on top after West's discard: East stays under it.
                   Assert.Equal(5S, CardPlayedBy(False, Players.North, {5, 11}, 4, 15, 7))
               End Sub)
    End Sub

    <Fact>
    Public Sub SouthMustFollowSuit()
        Ui.Run(Sub()
                   ShowTable()
                   LayOut(Players.South, 2, 30)
                   PlayerToStart = Players.West
                   FirstCard = 12 : SecondCard = 13 : ThirdCard = 14 : FourthCard = -1
                   PlayersTurn = True
                   ClickCard(30)
                   Assert.Contains("must follow suit", TheTable().LblInfo.Text)
                   Assert.Equal(Players.South, Cards(30).Position)
                   Assert.Equal(-1S, FourthCard)
                   ClickCard(2)
                   Assert.Equal(2S, FourthCard)
                   Assert.True(Cards(2).CardPlayed)
                   Assert.NotEqual(Players.South, Cards(2).Position)
                   Assert.True(TheTable().SouthPlayed.Visible)
                   Assert.True(ActionCompleted)
                   ClickCard(30)
                   Assert.Equal(Players.South, Cards(30).Position)
                   ActionCompleted = False
               End Sub)
    End Sub

    <Fact>
    Public Sub AMadeContractPaysTheBidderAndALostOnePaysTheOthers()
        Ui.Run(Sub()
                   ShowTable()
                   Dim Points = Function() {Settings().PointsS, Settings().PointsW, Settings().PointsN, Settings().PointsE}
                   Dim Start() As Integer = Points()
                   LayOut(Players.TheDeck)
                   SoloBid(1) = True
                   Bidder = Players.West
                   TricksWon = {2, 5, 3, 3}
                   EndOfHand()
                   Assert.Equal({Start(0) - 1, Start(1) + 3, Start(2) - 1, Start(3) - 1}, Points())
                   Assert.Contains("made Solo with 5 tricks", TheTable().LblInfo.Text)

                   LayOut(Players.TheDeck)
                   Misere(2) = True
                   Bidder = Players.North
                   TricksWon = {4, 4, 1, 4}
                   EndOfHand()
                   Assert.Equal({Start(0) + 1, Start(1) + 5, Start(2) - 7, Start(3) + 1}, Points())
                   Assert.Equal(Settings().PointsN & "", TheTable().LblNUnits.Text.Split(" "c).Last())
                   Assert.False(GameStarted)
                   Settings().Reload()
                   Assert.Equal({Start(0) + 1, Start(1) + 5, Start(2) - 7, Start(3) + 1}, Points())
               End Sub)
    End Sub

End Class
