''' <summary>
''' Runs one bidding round for the four seats and then starts the first trick. Bids gives each seat
''' one turn in a fixed order that begins at ModVars.PlayerToStart. West, North and East bid through
''' GetTheBids, and South bids through the modal FrmPlayerBidding dialog. GetTheBids scores a bot's
''' hand with BotsBidsNT, BotsBid, GetBiggestSuit and GetStrengthMizere, then takes the first
''' contract, tested from abundance declared down to solo, that no seat's flags already block. All
''' bidding state lives in ModVars arrays indexed by seat (0 South, 1 West, 2 North, 3 East), which
''' RemoveBid and CheckAnnounceBid update and Bids reads back to fix the winner, trumps and leader
''' before PlayTrick routes each bot's card to a win or lose strategy.
''' </summary>
Module ModBids

    ''' <summary>
    ''' Clears the bid in Flags of the first West, North or East seat that holds one, marks that
    ''' seat passed and labels it beaten. Being marked passed makes the seat count in the all-pass
    ''' test in Bids. Seat 0 gets no label and no Exit For, so its flags are cleared and the scan
    ''' goes on.
    ''' </summary>
    Private Sub RemoveBid(ByVal Flags() As Boolean)

        Dim x As Byte
        For x = 0 To 3
            ' Both flags must be set, so a seat whose BidMade is already False is skipped even if
            ' its contract flag in Flags is still True, and that contract flag stays set.
            If ModVars.BidMade(x) And Flags(x) Then

                ' Flags is passed ByVal, but an array is a reference type, so this write changes
                ' the ModVars array the wrapper passed in. Bids later picks BidWinner from those
                ' same arrays.
                Flags(x) = False
                ModVars.BidMade(x) = False
                ModVars.Pass(x) = True

                If x = 1 Then 'West
                    Table.lblWname.Text = My.Settings.Wname & " 's Bid Beaten."
                    Exit For
                ElseIf x = 2 Then 'North
                    Table.LbNName.Text = My.Settings.NName & " 's Bid Beaten."
                    Exit For
                ElseIf x = 3 Then 'East
                    Table.LblEName.Text = My.Settings.Ename & " 's Bid Beaten."
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Withdraws a rival solo bid, by the rule in RemoveBid.
    ''' </summary>
    Public Sub RemoveSoloBid()
        RemoveBid(ModVars.SoloBid)
    End Sub

    ''' <summary>
    ''' Clears a rival abundance-declared bid by RemoveBid's rule; each wrapper only chooses which
    ''' ModVars flag array is scanned.
    ''' </summary>
    Public Sub RemoveADBid()
        RemoveBid(ModVars.AbundanceDeclared)
    End Sub

    ''' <summary>
    ''' Clears a rival abundance-open bid; GetTheBids calls it when a bot makes abundance declared
    ''' or abundance trumps.
    ''' </summary>
    Public Sub RemoveAOBid()
        RemoveBid(ModVars.AbundanceOpen)
    End Sub

    ''' <summary>
    ''' Clears a rival abundance-trumps bid; GetTheBids calls it only when a bot makes abundance
    ''' declared.
    ''' </summary>
    Public Sub RemoveATBid()
        RemoveBid(ModVars.AbundanceTrumps)
    End Sub

    ''' <summary>
    ''' Clears a rival misère bid; GetTheBids calls it for abundance declared, abundance trumps and
    ''' abundance open.
    ''' </summary>
    Public Sub RemoveMisereBid()
        RemoveBid(ModVars.Misere)
    End Sub

    ''' <summary>
    ''' Same rule as RemoveSoloBid, for misère open.
    ''' </summary>
    Public Sub RemoveMOBid()
        RemoveBid(ModVars.MisereOpen)
    End Sub

    ''' <summary>
    ''' Decides whether a bot's hand is low enough for misère by judging each 13-card slot range of
    ''' ModVars.Cards separately and returning True only if every range passes. A range where the
    ''' bot holds nothing passes at once. Otherwise the test depends on how many cards the bot holds
    ''' there: 1, 2, 3 or 4, 7 or more, and 9 or 10 or more each have a rank bar. A holding of 5 or
    ''' 6 matches no test, so that range fails and misère is not chosen.
    ''' </summary>
    Private Function GetStrengthMizere(ByVal Who As Players) As Boolean
        Dim x As Integer
        Dim clubs As Byte = 0
        Dim diamonds As Byte = 0
        Dim Hearts As Byte = 0
        Dim Spades As Byte = 0
        Dim BotsClubs As Boolean = False
        Dim BotsDiamonds As Boolean = False
        Dim BotsHearts As Boolean = False
        Dim BotsSpades As Boolean = False
        ' clubs
        For x = 1 To 13
            If ModVars.Cards(x).Position = Who Then clubs += 1
        Next
        If clubs = 0 Then BotsClubs = True
        ' With one card in the range, this pass sets BotsClubs True and stops only if that card's
        ' Value is below ValueForPlaying.Four; at Four or above it stays False. The clubs = 1 test
        ' sits inside the loop, so for any other count this pass changes nothing.
        If BotsClubs = False Then
            For x = 13 To 1 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If clubs = 1 Then
                        If ModVars.Cards(x).Value >= ValueForPlaying.Four Then
                            BotsClubs = False
                        Else
                            BotsClubs = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' With two cards, scanning from slot 13 down, a card above Five sets False and the scan
        ' goes on, while the first card at or below Five sets True and stops. So the range passes
        ' when either card is Five or lower: Queen and Three passes, Queen and Nine fails.
        If BotsClubs = False Then
            For x = 13 To 1 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If clubs = 2 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Five Then
                            BotsClubs = False
                        Else
                            BotsClubs = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Three or four cards pass when any one of them is at or below Six. With five or six cards
        ' none of these counted tests applies, so BotsClubs keeps False.
        If BotsClubs = False Then
            For x = 13 To 1 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If clubs = 3 Or clubs = 4 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Six Then
                            BotsClubs = False
                        Else
                            BotsClubs = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Seven or more cards pass when any one card is at or below Eight.
        If BotsClubs = False Then
            For x = 13 To 1 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If clubs >= 7 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Eight Then
                            BotsClubs = False
                        Else
                            BotsClubs = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' This block runs only when the seven-plus test failed, so with nine or more cards the bar
        ' rises to Nine and a lone Nine still lets the range pass.
        If BotsClubs = False Then
            For x = 13 To 1 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If clubs >= 9 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Nine Then
                            BotsClubs = False
                        Else
                            BotsClubs = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' diamonds
        For x = 14 To 26
            If ModVars.Cards(x).Position = Who Then diamonds += 1
        Next
        If diamonds = 0 Then BotsDiamonds = True
        ' Slots 14 to 26 follow the same pattern as slots 1 to 13, except that a single card must
        ' be below Three rather than below Four.
        If BotsDiamonds = False Then
            For x = 26 To 14 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If diamonds = 1 Then
                        If ModVars.Cards(x).Value >= ValueForPlaying.Three Then
                            BotsDiamonds = False
                        Else
                            BotsDiamonds = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsDiamonds = False Then
            For x = 26 To 14 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If diamonds = 2 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Five Then
                            BotsDiamonds = False
                        Else
                            BotsDiamonds = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsDiamonds = False Then
            For x = 26 To 14 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If diamonds = 3 Or diamonds = 4 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Six Then
                            BotsDiamonds = False
                        Else
                            BotsDiamonds = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsDiamonds = False Then
            For x = 26 To 14 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If diamonds >= 7 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Eight Then
                            BotsDiamonds = False
                        Else
                            BotsDiamonds = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsDiamonds = False Then
            For x = 26 To 14 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If diamonds >= 9 Then
                        If ModVars.Cards(x).Value > ValueForPlaying.Nine Then
                            BotsDiamonds = False
                        Else
                            BotsDiamonds = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' hearts
        For x = 27 To 39
            If ModVars.Cards(x).Position = Who Then Hearts += 1
        Next
        If Hearts = 0 Then BotsHearts = True
        ' Slots 27 to 39 use the opposite loop shape. A card at or below the bar sets True and the
        ' scan goes on, while the first card above it sets False and stops, so every held card
        ' must be at or below the bar. A single card passes at Four or below, so a lone Four
        ' passes here but would fail in slots 1 to 13.
        If BotsHearts = False Then
            For x = 39 To 27 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Hearts = 1 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Four Then
                            BotsHearts = True
                        Else
                            BotsHearts = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Two cards pass only if both are at or below Five: Five and Three passes, while Six and
        ' Two fails whichever card the scan meets first.
        If BotsHearts = False Then
            For x = 39 To 27 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Hearts = 2 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Five Then
                            BotsHearts = True
                        Else
                            BotsHearts = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Three or four cards must all be at or below Six; five or six cards again match no test
        ' and leave the range failing.
        If BotsHearts = False Then
            For x = 39 To 27 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Hearts = 3 Or Hearts = 4 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Six Then
                            BotsHearts = True
                        Else
                            BotsHearts = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Seven or more cards must all be at or below Seven; if that fails and there are ten or
        ' more, the next block retries with Ten as the bar.
        If BotsHearts = False Then
            For x = 39 To 27 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Hearts >= 7 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Seven Then
                            BotsHearts = True
                        Else
                            BotsHearts = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsHearts = False Then
            For x = 39 To 27 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Hearts >= 10 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Ten Then
                            BotsHearts = True
                        Else
                            BotsHearts = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' spades
        For x = 40 To 52
            If ModVars.Cards(x).Position = Who Then Spades += 1
        Next
        If Spades = 0 Then BotsSpades = True
        ' Slots 40 to 52 repeat the all-cards rules and the bars used for slots 27 to 39.
        If BotsSpades = False Then
            For x = 52 To 40 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Spades = 1 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Four Then
                            BotsSpades = True
                        Else
                            BotsSpades = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsSpades = False Then
            For x = 52 To 40 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Spades = 2 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Five Then
                            BotsSpades = True
                        Else
                            BotsSpades = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsSpades = False Then
            For x = 52 To 40 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Spades = 3 Or Spades = 4 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Six Then
                            BotsSpades = True
                        Else
                            BotsSpades = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsSpades = False Then
            For x = 52 To 40 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Spades >= 7 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Seven Then
                            BotsSpades = True
                        Else
                            BotsSpades = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        If BotsSpades = False Then
            For x = 52 To 40 Step -1
                If ModVars.Cards(x).Position = Who Then
                    If Spades >= 10 Then
                        If ModVars.Cards(x).Value <= ValueForPlaying.Ten Then
                            BotsSpades = True
                        Else
                            BotsSpades = False
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' The four results are joined with And, so one failing range rules out misère. Because an
        ' empty range counts as a pass, a hand with cards in only two ranges is judged on those
        ' two alone.
        If BotsClubs And BotsDiamonds And BotsHearts And BotsSpades Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns the suit, by each card's TheSuit, in which the bot holds strictly more cards than in
    ''' each of the other three, or Suits.NoSuit when the longest length is shared. GetTheBids uses
    ''' it as the trump suit for an abundance-open attempt and skips that attempt on NoSuit.
    ''' </summary>
    Public Function GetBiggestSuit(ByVal WhichBot As Players) As Suits

        Dim x As Integer
        Dim DiamondWidth As Byte = 0
        Dim ClubWidth As Byte = 0
        Dim SpadeWidth As Byte = 0
        Dim HeartWidth As Byte = 0

        ' Each of the four passes walks all 52 cards and counts one suit by TheSuit, not by slot
        ' range as GetStrengthMizere and BotsBid do.
        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).TheSuit = Suits.Diamonds Then DiamondWidth += 1
            End If
        Next

        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).TheSuit = Suits.Clubs Then ClubWidth += 1
            End If
        Next

        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).TheSuit = Suits.Spades Then SpadeWidth += 1
            End If
        Next

        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).TheSuit = Suits.Hearts Then HeartWidth += 1
            End If
        Next

        ' Each test needs a strict lead over the other three. With lengths 5, 5, 2 and 1 no test
        ' passes and NoSuit is returned; with 6, 4, 2 and 1 the six-card suit is returned.
        If DiamondWidth > ClubWidth And DiamondWidth > HeartWidth And DiamondWidth > SpadeWidth Then Return Suits.Diamonds
        If ClubWidth > DiamondWidth And ClubWidth > HeartWidth And ClubWidth > SpadeWidth Then Return Suits.Clubs
        If HeartWidth > ClubWidth And HeartWidth > DiamondWidth And HeartWidth > SpadeWidth Then Return Suits.Hearts
        If SpadeWidth > ClubWidth And SpadeWidth > DiamondWidth And SpadeWidth > HeartWidth Then Return Suits.Spades
        Return Suits.NoSuit

    End Function

    ''' <summary>
    ''' Scores a bot's hand as the tricks it might take with WhichSuit as trumps. The score adds
    ''' aces and kings in every suit, the trump queen and jack, bonuses for short side suits and for
    ''' queens in short side suits, and a point per trump beyond four. GetTheBids asks for 8 for
    ''' abundance trumps, more than 8 in the longest suit for abundance open, and 5 or 6 for solo.
    ''' </summary>
    Private Function BotsBid(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short

        Dim x As Integer
        Dim HasJack As Boolean
        Dim BidTotal As Short = 0
        Dim CountDiamonds As Byte = 0
        Dim CountClubs As Byte = 0
        Dim CountHearts As Byte = 0
        Dim CountSpades As Byte = 0

        ' The slot ranges 1 to 13, 14 to 26, 27 to 39 and 40 to 52 give the four lengths used by
        ' the short-suit, queen and length bonuses. The honour and queen-jack tests below go by
        ' TheSuit instead.
        For x = 1 To 13
            If ModVars.Cards(x).Position = WhichBot Then CountDiamonds += 1
        Next

        For x = 14 To 26
            If ModVars.Cards(x).Position = WhichBot Then CountClubs += 1
        Next

        For x = 27 To 39
            If ModVars.Cards(x).Position = WhichBot Then CountHearts += 1
        Next

        For x = 40 To 52
            If ModVars.Cards(x).Position = WhichBot Then CountSpades += 1
        Next

        ' Every ace and every king held adds one point, whatever its suit.
        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.Ace Then BidTotal += 1S
            End If
        Next

        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.King Then BidTotal += 1S
            End If
        Next

        ' Only a Queen whose TheSuit equals WhichSuit counts here. Finding it adds a point, sets
        ' HasJack and stops the scan, so the flag means that the trump Queen is held.
        HasJack = False
        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then

                If ModVars.Cards(x).TheSuit = WhichSuit Then
                    If ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                        BidTotal += 1S
                        HasJack = True
                        Exit For
                    End If
                End If

            End If
        Next

        ' A Jack of WhichSuit scores only when that Queen was found. For example, the trump Queen
        ' and Jack give 2 points, and a trump Jack alone gives none.
        For x = 1 To 52
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).TheSuit = WhichSuit Then
                    If HasJack Then
                        If ModVars.Cards(x).Value = ValueForPlaying.Jack Then
                            BidTotal += 1S
                        End If
                    End If
                End If
            End If
        Next

        ' void suit bonus
        If WhichSuit <> Suits.Diamonds Then If CountDiamonds <= 1 Then BidTotal += 1S
        ' Every range except the one for WhichSuit that holds one card or none adds a whole point.
        ' If WhichSuit matches none of the four suits, all four ranges can earn this bonus and
        ' none gets the length bonus later.
        If WhichSuit <> Suits.Clubs Then If CountClubs <= 1 Then BidTotal += 1S
        If WhichSuit <> Suits.Hearts Then If CountHearts <= 1 Then BidTotal += 1S
        If WhichSuit <> Suits.Spades Then If CountSpades <= 1 Then BidTotal += 1S

        ' save one void bonus
        If WhichSuit <> Suits.Diamonds Then If CountDiamonds = 2 Then BidTotal = BidTotal + 0.5
        ' A two-card side range adds half a point. BidTotal is a Short, so the sum is rounded back
        ' to a whole number, half to even: 3 + 0.5 stores 4 and 4 + 0.5 stores 4, so the half
        ' point raises an odd total and leaves an even one unchanged.
        If WhichSuit <> Suits.Clubs Then If CountClubs = 2 Then BidTotal = BidTotal + 0.5
        If WhichSuit <> Suits.Hearts Then If CountHearts = 2 Then BidTotal = BidTotal + 0.5
        If WhichSuit <> Suits.Spades Then If CountSpades = 2 Then BidTotal = BidTotal + 0.5

        ' queen bonus
        If WhichSuit <> Suits.Diamonds Then
            ' A Queen held in a side range of three cards or fewer adds half a point, rounded the
            ' same way; here the Queen is matched on Value within the slot range.
            For x = 1 To 13
                If ModVars.Cards(x).Position = WhichBot Then
                    If ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                        If CountDiamonds <= 3 Then BidTotal = BidTotal + 0.5
                    End If
                End If
            Next
        End If
        If WhichSuit <> Suits.Clubs Then
            For x = 14 To 26
                If ModVars.Cards(x).Position = WhichBot Then
                    If ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                        If CountClubs <= 3 Then BidTotal = BidTotal + 0.5
                    End If
                End If
            Next
        End If
        If WhichSuit <> Suits.Hearts Then
            For x = 27 To 39
                If ModVars.Cards(x).Position = WhichBot Then
                    If ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                        If CountHearts <= 3 Then BidTotal = BidTotal + 0.5
                    End If
                End If
            Next
        End If
        If WhichSuit <> Suits.Spades Then
            For x = 40 To 52
                If ModVars.Cards(x).Position = WhichBot Then
                    If ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                        If CountSpades <= 3 Then BidTotal = BidTotal + 0.5
                    End If
                End If
            Next
        End If

        ' Length bonus
        If WhichSuit = Suits.Diamonds Then
            ' Each trump beyond four adds a point: six trumps add 2 and exactly four add 0.
            If CountDiamonds >= 4 Then BidTotal += CountDiamonds - 4
        End If
        If WhichSuit = Suits.Clubs Then
            If CountClubs >= 4 Then BidTotal += CountClubs - 4
        End If
        If WhichSuit = Suits.Hearts Then
            If CountHearts >= 4 Then BidTotal += CountHearts - 4
        End If
        If WhichSuit = Suits.Spades Then
            If CountSpades >= 4 Then BidTotal += CountSpades - 4
        End If

        ' Worked example: two aces, one king, the trump Queen and Jack, one singleton side range
        ' and six trumps score 2 + 1 + 1 + 1 + 1 + 2 = 8 before any half points, which is enough
        ' for abundance trumps.
        Return BidTotal

    End Function

    ''' <summary>
    ''' Publishes a bid already stored in the seat's ModVars contract flag by setting BidMade,
    ''' clearing Pass, recording Bidder and writing the bid to the table and bidding-dialog labels.
    ''' The flags are tested in the order solo, misère, abundance open, abundance trumps, abundance
    ''' declared, so if a seat holds more than one, the first in that order is announced. Only West,
    ''' North and East get label text; for South only the ModVars fields change, and with no flag
    ''' set only DelayMS changes.
    ''' </summary>
    Public Sub CheckAnnounceBid(ByVal WhichBot As Players)

        ' DelayMS is raised to 500 for the announcement and set back to 125 on the way out, the
        ' same value GetTheBids leaves behind.
        ModVars.DelayMS = 500

        If ModVars.SoloBid(WhichBot) = True Then
            ModVars.BidMade(WhichBot) = True
            ModVars.Pass(WhichBot) = False
            ModVars.Bidder = WhichBot
            ' Only the solo branch makes this label visible; the other branches set its text
            ' without changing Visible.
            Table.LblDetailsBidWinner.Visible = True

            With Table
                If WhichBot = Players.West Then
                    .lblWname.Text = My.Settings.Wname
                    FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " bid Solo."
                    .LblDetailsBidWinner.Text = My.Settings.Wname & " bid Solo"
                ElseIf WhichBot = Players.North Then
                    .LbNName.Text = My.Settings.NName
                    FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & " bid Solo."
                    .LblDetailsBidWinner.Text = My.Settings.NName & " bid Solo"

                ElseIf WhichBot = Players.East Then
                    .LblEName.Text = My.Settings.Ename
                    FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " bid Solo."
                    .LblDetailsBidWinner.Text = My.Settings.Ename & " bid Solo."
                End If
            End With

        ElseIf ModVars.Misere(WhichBot) = True Then
            ModVars.Bidder = WhichBot
            ModVars.BidMade(WhichBot) = True
            ModVars.Pass(WhichBot) = False
            ' Misère is played without trumps, so the trump display and ModVars.Trumps are reset
            ' as soon as the bid is announced; Bids repeats this reset after bidding ends.
            Table.ImgTrumps.Image = My.Resources.NT
            Table.LblTrumps.Text = " No Trumps"
            ModVars.Trumps = Suits.NoSuit

            With Table
                If WhichBot = Players.West Then
                    .lblWname.Text = My.Settings.Wname
                    FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " bid Misère."
                    .LblDetailsBidWinner.Text = My.Settings.Wname & " bid Misère"
                ElseIf WhichBot = Players.North Then
                    .LbNName.Text = My.Settings.NName
                    FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & " bid Misère."
                    .LblDetailsBidWinner.Text = My.Settings.NName & " bid Misère"
                ElseIf WhichBot = Players.East Then
                    .LblEName.Text = My.Settings.Ename
                    FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " bid Misère."
                    .LblDetailsBidWinner.Text = My.Settings.Ename & " bid Misère"
                End If
            End With

        ElseIf ModVars.AbundanceOpen(WhichBot) = True Then
            ModVars.AbundanceOpen(WhichBot) = True
            ' TempTrumps holds the longest suit that GetTheBids stored just before this call; Bids
            ' copies it into Trumps again and then resets it to NoSuit.
            ModVars.Trumps = ModVars.TempTrumps
            ModVars.Pass(WhichBot) = False
            ModVars.BidMade(WhichBot) = True
            ModVars.Bidder = WhichBot

            With Table
                If WhichBot = Players.West Then
                    .lblWname.Text = My.Settings.Wname
                    FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " bid Abundance Open."
                    .LblDetailsBidWinner.Text = My.Settings.Wname & " bid Abundance Open."
                ElseIf WhichBot = Players.North Then
                    .LbNName.Text = My.Settings.NName
                    FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & " bid Abundance Open."
                    .LblDetailsBidWinner.Text = My.Settings.NName & " bid Abundance Open."
                ElseIf WhichBot = Players.East Then
                    .LblEName.Text = My.Settings.Ename
                    FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " bid Abundance Open."
                    .LblDetailsBidWinner.Text = My.Settings.Ename & " bid Abundance Open."
                End If
            End With

        ElseIf ModVars.AbundanceTrumps(WhichBot) = True Then
            ModVars.AbundanceTrumps(WhichBot) = True
            ModVars.BidMade(WhichBot) = True
            ModVars.Pass(WhichBot) = False
            ModVars.Bidder = WhichBot

            With Table
                If WhichBot = Players.West Then
                    .lblWname.Text = My.Settings.Wname
                    FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " bid Abundance Trumps."
                    .LblDetailsBidWinner.Text = My.Settings.Wname & " bid Abundance Trumps."
                ElseIf WhichBot = Players.North Then
                    .LbNName.Text = My.Settings.NName
                    FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & " bid Abundance Trumps."
                    .LblDetailsBidWinner.Text = My.Settings.NName & " bid Abundance Trumps."
                ElseIf WhichBot = Players.East Then
                    .LblEName.Text = My.Settings.Ename
                    FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " bid Abundance Trumps."
                    .LblDetailsBidWinner.Text = My.Settings.Ename & " bid Abundance Trumps."
                End If
            End With

        ElseIf ModVars.AbundanceDeclared(WhichBot) = True Then
            ModVars.AbundanceDeclared(WhichBot) = True
            ModVars.BidMade(WhichBot) = True
            ModVars.Pass(WhichBot) = False
            ModVars.Trumps = Suits.NoSuit
            ModVars.Bidder = WhichBot

            Table.ImgTrumps.Image = My.Resources.NT
            Table.LblTrumps.Text = " No Trumps"
            ' An abundance-declared bidder also leads the first trick; Bids sets PlayerToStart
            ' again from the same flag after bidding.
            ModVars.PlayerToStart = WhichBot

            With Table
                If WhichBot = Players.West Then
                    .lblWname.Text = My.Settings.Wname
                    FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " bid Abundance Declared."
                    .LblDetailsBidWinner.Text = My.Settings.Wname & " bid Abundance Declared."

                ElseIf WhichBot = Players.North Then
                    .LbNName.Text = My.Settings.NName
                    FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & " bid Abundance Declared.."
                    .LblDetailsBidWinner.Text = My.Settings.NName & " bid Abundance Declared."
                ElseIf WhichBot = Players.East Then
                    .LblEName.Text = My.Settings.Ename
                    FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " bid Abundance Declared."
                    .LblDetailsBidWinner.Text = My.Settings.Ename & " bid Abundance Declared."
                End If
            End With
        End If

        ModVars.DelayMS = 125

    End Sub

    ''' <summary>
    ''' Counts, in each of the four slot ranges, the unbroken run of top ranks the bot holds,
    ''' scanning from the highest slot down, and returns the sum of the four runs. GetTheBids treats
    ''' a total of 9 or more as an abundance-declared hand.
    ''' </summary>
    Private Function BotsBidsNT(ByVal WhichBot As Players) As Short

        Dim x As Integer
        Dim ClubsRun As Byte = 0
        Dim DiamondsRun As Byte = 0
        Dim HeartsRun As Byte = 0
        Dim SpadesRun As Byte = 0

        ' An Ace always adds one, and each lower rank adds one only when the run already counts
        ' every rank above it, so the run ends at the first gap. For example, if the scan meets
        ' Ace, King, Queen and Ten in that order, the run goes 1, 2, 3, and the Ten is ignored
        ' because it needs a run of 4. Without the Ace the run stays 0.
        For x = 13 To 1 Step -1 'clubs
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.Ace Then
                    ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.King Then
                    If ClubsRun = 1 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                    If ClubsRun = 2 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Jack Then
                    If ClubsRun = 3 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Ten Then
                    If ClubsRun = 4 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Nine Then
                    If ClubsRun = 5 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Eight Then
                    If ClubsRun = 6 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Seven Then
                    If ClubsRun = 7 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Six Then
                    If ClubsRun = 8 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Five Then
                    If ClubsRun = 9 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Four Then
                    If ClubsRun = 10 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Three Then
                    If ClubsRun = 11 Then ClubsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Two Then
                    If ClubsRun = 12 Then ClubsRun += 1

                End If
            End If
        Next

        For x = 26 To 14 Step -1 'diamonds
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.Ace Then
                    DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.King Then
                    If DiamondsRun = 1 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                    If DiamondsRun = 2 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Jack Then
                    If DiamondsRun = 3 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Ten Then
                    If DiamondsRun = 4 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Nine Then
                    If DiamondsRun = 5 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Eight Then
                    If DiamondsRun = 6 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Seven Then
                    If DiamondsRun = 7 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Six Then
                    If DiamondsRun = 8 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Five Then
                    If DiamondsRun = 9 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Four Then
                    If DiamondsRun = 10 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Three Then
                    If DiamondsRun = 11 Then DiamondsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Two Then
                    If DiamondsRun = 12 Then DiamondsRun += 1
                End If
            End If
        Next

        For x = 39 To 27 Step -1 ' hearts
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.Ace Then
                    HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.King Then
                    If HeartsRun = 1 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                    If HeartsRun = 2 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Jack Then
                    If HeartsRun = 3 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Ten Then
                    If HeartsRun = 4 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Nine Then
                    If HeartsRun = 5 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Eight Then
                    If HeartsRun = 6 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Seven Then
                    If HeartsRun = 7 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Six Then
                    If HeartsRun = 8 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Five Then
                    If HeartsRun = 9 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Four Then
                    If HeartsRun = 10 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Three Then
                    If HeartsRun = 11 Then HeartsRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Two Then
                    If HeartsRun = 12 Then HeartsRun += 1

                End If
            End If
        Next

        For x = 52 To 40 Step -1 ' spades
            If ModVars.Cards(x).Position = WhichBot Then
                If ModVars.Cards(x).Value = ValueForPlaying.Ace Then
                    SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.King Then
                    If SpadesRun = 1 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Queen Then
                    If SpadesRun = 2 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Jack Then
                    If SpadesRun = 3 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Ten Then
                    If SpadesRun = 4 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Nine Then
                    If SpadesRun = 5 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Eight Then
                    If SpadesRun = 6 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Seven Then
                    If SpadesRun = 7 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Six Then
                    If SpadesRun = 8 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Five Then
                    If SpadesRun = 9 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Four Then
                    If SpadesRun = 10 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Three Then
                    If SpadesRun = 11 Then SpadesRun += 1

                ElseIf ModVars.Cards(x).Value = ValueForPlaying.Two Then
                    If SpadesRun = 12 Then SpadesRun += 1

                End If
            End If
        Next

        ' Example: Ace to Jack in one range and Ace to Ten in another give 4 + 5 = 9, just enough
        ' for abundance declared.
        Return ClubsRun + DiamondsRun + HeartsRun + SpadesRun

    End Function

    ''' <summary>
    ''' Makes one bid for a bot seat. It tries the contracts from highest to lowest (abundance
    ''' declared, abundance trumps, abundance open, misère, solo) and takes the first whose hand
    ''' test passes and which no seat's flags block. The chosen flag is set, weaker rival bids are
    ''' withdrawn through the Remove wrappers, and CheckAnnounceBid shows the bid. Every success
    ''' ends with Exit Sub, so a bot makes at most one bid per call; if nothing fits, the seat
    ''' passes unless its Pass flag is already True.
    ''' </summary>
    Public Sub GetTheBids(ByVal WhichBot As Players)
        ModVars.DelayMS = 800
        Dim biggestsuit As Suits = Suits.NoSuit
        Dim amisere As Boolean
        ' The arrays are sized for all four seats, but only the WhichBot entry is written and
        ' read.
        Dim totaltrump(3) As Byte ' Total Trumps
        Dim totalbigsuit(3) As Byte ' Total Big Suit
        Dim ntbids(3) As Byte ' nt bids
        ntbids(WhichBot) = BotsBidsNT(WhichBot)
        ' Nine or more top-run cards give abundance declared, but only while no seat at all holds
        ' that flag.
        If ntbids(WhichBot) >= 9 Then
            If ModVars.AbundanceDeclared(0) = False And ModVars.AbundanceDeclared(1) = False And ModVars.AbundanceDeclared(2) = False And ModVars.AbundanceDeclared(3) = False Then
                ModVars.AbundanceDeclared(WhichBot) = True
                ' Each Remove call withdraws one kind of weaker rival bid by RemoveBid's rule, and
                ' the beaten seat is marked passed.
                RemoveSoloBid()
                RemoveMisereBid()
                RemoveAOBid()
                RemoveATBid()
                ModVars.PlayBeep()
                ModVars.PauseIt()
                CheckAnnounceBid(WhichBot)
                ModVars.DelayMS = 125
                Exit Sub
            End If
        End If
        ' The hand is scored with the current ModVars.Trumps as WhichSuit; 8 or more asks for
        ' abundance trumps, which any seat's abundance trumps or abundance declared blocks.
        totaltrump(WhichBot) = BotsBid(WhichBot, ModVars.Trumps)
        If totaltrump(WhichBot) >= 8 Then
            If ModVars.AbundanceTrumps(0) = False And ModVars.AbundanceTrumps(1) = False And ModVars.AbundanceTrumps(2) = False And ModVars.AbundanceTrumps(3) = False Then
                If ModVars.AbundanceDeclared(0) = False And ModVars.AbundanceDeclared(1) = False And ModVars.AbundanceDeclared(2) = False And ModVars.AbundanceDeclared(3) = False Then
                    ' MisereOpen is tested for seat 0 alone here and in the later branches, so
                    ' only South's open misère blocks these bids.
                    If ModVars.MisereOpen(0) = False Then
                        ModVars.AbundanceTrumps(WhichBot) = True
                        RemoveSoloBid()
                        RemoveMisereBid()
                        RemoveAOBid()
                        ModVars.PlayBeep()
                        ModVars.PauseIt()
                        CheckAnnounceBid(WhichBot)
                        ModVars.DelayMS = 125
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The hand is scored again with its longest suit as trumps; when no single suit is
        ' longest, this whole branch is skipped.
        biggestsuit = GetBiggestSuit(WhichBot)
        If Not biggestsuit = Suits.NoSuit Then
            totalbigsuit(WhichBot) = BotsBid(WhichBot, biggestsuit)
            ' A score above 8, so 9 or more, is needed; abundance open, abundance trumps or
            ' abundance declared held by any seat blocks it.
            If totalbigsuit(WhichBot) > 8 Then 'Abundance open - 9 or more
                If ModVars.AbundanceOpen(0) = False And ModVars.AbundanceOpen(1) = False And ModVars.AbundanceOpen(2) = False And ModVars.AbundanceOpen(3) = False Then
                    If ModVars.AbundanceTrumps(0) = False And ModVars.AbundanceTrumps(1) = False And ModVars.AbundanceTrumps(2) = False And ModVars.AbundanceTrumps(3) = False Then
                        If ModVars.AbundanceDeclared(0) = False And ModVars.AbundanceDeclared(1) = False And ModVars.AbundanceDeclared(2) = False And ModVars.AbundanceDeclared(3) = False Then
                            If ModVars.MisereOpen(0) = False Then
                                ModVars.AbundanceOpen(WhichBot) = True
                                ' The chosen suit is parked in TempTrumps rather than Trumps;
                                ' CheckAnnounceBid and Bids copy it into Trumps.
                                ModVars.TempTrumps = biggestsuit
                                RemoveSoloBid()
                                RemoveMisereBid()
                                ModVars.PlayBeep()
                                ModVars.PauseIt()
                                ModVars.DelayMS = 125
                                CheckAnnounceBid(WhichBot)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Misère is tried only after every abundance bid has failed, and only while no seat holds
        ' an abundance or misère flag. A successful misère withdraws only a rival solo.
        amisere = GetStrengthMizere(WhichBot)
        If amisere = True Then
            If ModVars.AbundanceOpen(0) = False And ModVars.AbundanceOpen(1) = False And ModVars.AbundanceOpen(2) = False And ModVars.AbundanceOpen(3) = False Then
                If ModVars.AbundanceTrumps(0) = False And ModVars.AbundanceTrumps(1) = False And ModVars.AbundanceTrumps(2) = False And ModVars.AbundanceTrumps(3) = False Then
                    If ModVars.AbundanceDeclared(0) = False And ModVars.AbundanceDeclared(1) = False And ModVars.AbundanceDeclared(2) = False And ModVars.AbundanceDeclared(3) = False Then
                        If ModVars.Misere(0) = False And ModVars.Misere(1) = False And ModVars.Misere(2) = False And ModVars.Misere(3) = False Then
                            If ModVars.MisereOpen(0) = False Then
                                ModVars.Misere(WhichBot) = True
                                RemoveSoloBid()
                                ModVars.PlayBeep()
                                ModVars.PauseIt()
                                CheckAnnounceBid(WhichBot)
                                ModVars.DelayMS = 125
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' Trumps and the cards are unchanged since the first trump score, so this gives the same
        ' value. Solo needs 5 or 6, so a hand scoring 7 is neither solo nor abundance trumps and
        ' passes.
        totaltrump(WhichBot) = BotsBid(WhichBot, ModVars.Trumps)
        If totaltrump(WhichBot) >= 5 And totaltrump(WhichBot) < 7 Then 'Solo
            If ModVars.AbundanceOpen(0) = False And ModVars.AbundanceOpen(1) = False And ModVars.AbundanceOpen(2) = False And ModVars.AbundanceOpen(3) = False Then
                If ModVars.AbundanceTrumps(0) = False And ModVars.AbundanceTrumps(1) = False And ModVars.AbundanceTrumps(2) = False And ModVars.AbundanceTrumps(3) = False Then
                    If ModVars.AbundanceDeclared(0) = False And ModVars.AbundanceDeclared(1) = False And ModVars.AbundanceDeclared(2) = False And ModVars.AbundanceDeclared(3) = False Then
                        If ModVars.MisereOpen(0) = False Then
                            If ModVars.Misere(0) = False And ModVars.Misere(1) = False And ModVars.Misere(2) = False And ModVars.Misere(3) = False Then
                                ' Solo is the lowest contract: a bid of any kind held by any seat,
                                ' including another solo, blocks it, and it withdraws nothing.
                                If ModVars.SoloBid(0) = False And ModVars.SoloBid(1) = False And ModVars.SoloBid(2) = False And ModVars.SoloBid(3) = False Then
                                    ModVars.SoloBid(WhichBot) = True
                                    ModVars.PlayBeep()
                                    ModVars.PauseIt()
                                    CheckAnnounceBid(WhichBot)
                                    ModVars.DelayMS = 125
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' A seat already marked passed, such as one whose bid was beaten through RemoveBid, is
        ' left alone, with no new label or beep.
        If ModVars.Pass(WhichBot) = False Then
            ModVars.Pass(WhichBot) = True
            If WhichBot = Players.East Then
                Table.LblEName.Text = My.Settings.Ename & " I Pass."
                FrmPlayerBidding.LblEastBid.Text = My.Settings.Ename & " - Passed."
                ModVars.PlayBeep()
                ModVars.PauseIt()
            End If
            If WhichBot = Players.West Then
                Table.lblWname.Text = My.Settings.Wname & " I Pass."
                FrmPlayerBidding.LblWestBid.Text = My.Settings.Wname & " - Passed."
                ModVars.PlayBeep()
                ModVars.PauseIt()
            End If
            If WhichBot = Players.North Then
                Table.LbNName.Text = My.Settings.NName & " I pass."
                FrmPlayerBidding.LblNorthBid.Text = My.Settings.NName & "  - Passed."
                ModVars.PlayBeep()
                ModVars.PauseIt()
            End If
        End If
        ModVars.DelayMS = 125

    End Sub

    ''' <summary>
    ''' Runs the whole bidding phase and starts play. Each seat gets one turn, cycling West, North,
    ''' East, South from PlayerToStart, with South bidding through FrmPlayerBidding. If all four
    ''' seats end with Pass set, the deal becomes a goulash; otherwise the bid winner, trumps and
    ''' leader are fixed from the ModVars flags and the first trick is played.
    ''' </summary>
    Public Sub Bids()
        ' This 1000 is overwritten by each GetTheBids call, which always leaves DelayMS at 125.
        ModVars.DelayMS = 1000

        If ModVars.PlayerToStart = Players.West Then
            GetTheBids(Players.West)
            ModVars.PauseIt()
            GetTheBids(Players.North)
            ModVars.PauseIt()
            GetTheBids(Players.East)
            ModVars.PauseIt()
            FrmPlayerBidding.Location = New Point(630, 150)
            ' ShowDialog is modal, so the bots after South bid only once the dialog is closed, and
            ' they see South's bid through the shared flags.
            FrmPlayerBidding.ShowDialog()
            ' Checking RBPass after the dialog closes makes pass the preselected choice the next
            ' time the dialog opens.
            FrmPlayerBidding.RBPass.Checked = True
            ModVars.DoEventAction()
            ModVars.ActionCompleted = False
            ModVars.PauseIt()
        ElseIf ModVars.PlayerToStart = Players.North Then
            GetTheBids(Players.North)
            ModVars.PauseIt()
            GetTheBids(Players.East)
            ModVars.PauseIt()
            FrmPlayerBidding.Location = New Point(630, 150)
            FrmPlayerBidding.ShowDialog()
            FrmPlayerBidding.RBPass.Checked = True
            ModVars.DoEventAction()
            ModVars.ActionCompleted = False
            ModVars.PauseIt()
            GetTheBids(Players.West)
            ModVars.PauseIt()

        ElseIf ModVars.PlayerToStart = Players.East Then
            GetTheBids(Players.East)
            ModVars.PauseIt()
            FrmPlayerBidding.Location = New Point(630, 150)
            FrmPlayerBidding.ShowDialog()
            FrmPlayerBidding.RBPass.Checked = True
            ModVars.DoEventAction()
            ModVars.ActionCompleted = False
            ModVars.PauseIt()
            GetTheBids(Players.West)
            ModVars.PauseIt()
            GetTheBids(Players.North)
            ModVars.PauseIt()

        ElseIf ModVars.PlayerToStart = Players.South Then
            FrmPlayerBidding.Location = New Point(630, 150)
            FrmPlayerBidding.ShowDialog()
            FrmPlayerBidding.RBPass.Checked = True
            ModVars.DoEventAction()
            ModVars.ActionCompleted = False
            ModVars.PauseIt()
            GetTheBids(Players.West)
            ModVars.PauseIt()
            GetTheBids(Players.North)
            ModVars.PauseIt()
            GetTheBids(Players.East)
            ModVars.PauseIt()

        End If


        ' When all four Pass flags are True, no contract stands: Goulash is set, PlayTheGame takes
        ' over, and the rest of this method is skipped.
        If ModVars.Pass(0) = True And ModVars.Pass(1) = True And ModVars.Pass(2) = True And ModVars.Pass(3) = True Then
            ModVars.Goulash = True
            Table.LblInfo.Text = My.Settings.Sname & " everybody passed so there will be a Goulash deal."
            ModPlayingGame.PlayTheGame()
            Exit Sub


        End If

        ' The seat mapping used throughout is 0 South, 1 West, 2 North, 3 East; abundance declared
        ' also sets the leader here.
        If ModVars.AbundanceDeclared(0) Then
            ModVars.BidWinner = Players.South
            ModVars.PlayerToStart = Players.South
        ElseIf ModVars.AbundanceDeclared(1) Then
            ModVars.BidWinner = Players.West
            ModVars.PlayerToStart = Players.West
        ElseIf ModVars.AbundanceDeclared(2) Then
            ModVars.BidWinner = Players.North
            ModVars.PlayerToStart = Players.North
        ElseIf ModVars.AbundanceDeclared(3) Then
            ModVars.BidWinner = Players.East
            ModVars.PlayerToStart = Players.East
        End If


        ' Each following block overwrites BidWinner when its flag is set for any seat, so if flags
        ' of several kinds remain, the kind tested last wins, solo over misère over abundance open
        ' over abundance trumps over open misère. Within one block, the lowest seat index wins.
        If ModVars.MisereOpen(0) Then
            ModVars.BidWinner = Players.South
        ElseIf ModVars.MisereOpen(1) Then
            ModVars.BidWinner = Players.West
        ElseIf ModVars.MisereOpen(2) Then
            ModVars.BidWinner = Players.North
        ElseIf ModVars.MisereOpen(3) Then
            ModVars.BidWinner = Players.East
        End If

        If ModVars.AbundanceTrumps(0) Then
            ModVars.BidWinner = Players.South
        ElseIf ModVars.AbundanceTrumps(1) Then
            ModVars.BidWinner = Players.West
        ElseIf ModVars.AbundanceTrumps(2) Then
            ModVars.BidWinner = Players.North
        ElseIf ModVars.AbundanceTrumps(3) Then
            ModVars.BidWinner = Players.East
        End If


        If ModVars.AbundanceOpen(0) Then
            ModVars.BidWinner = Players.South
        ElseIf ModVars.AbundanceOpen(1) Then
            ModVars.BidWinner = Players.West
        ElseIf ModVars.AbundanceOpen(2) Then
            ModVars.BidWinner = Players.North
        ElseIf ModVars.AbundanceOpen(3) Then
            ModVars.BidWinner = Players.East
        End If

        If ModVars.Misere(0) Then
            ModVars.BidWinner = Players.South
        ElseIf ModVars.Misere(1) Then
            ModVars.BidWinner = Players.West
        ElseIf ModVars.Misere(2) Then
            ModVars.BidWinner = Players.North
        ElseIf ModVars.Misere(3) Then
            ModVars.BidWinner = Players.East
        End If


        If ModVars.SoloBid(0) Then
            ModVars.BidWinner = Players.South
        ElseIf ModVars.SoloBid(1) Then
            ModVars.BidWinner = Players.West
        ElseIf ModVars.SoloBid(2) Then
            ModVars.BidWinner = Players.North
        ElseIf ModVars.SoloBid(3) Then
            ModVars.BidWinner = Players.East
        End If

        ' Trumps take TempTrumps when a suit is parked there or any abundance-open bid stands, and
        ' TempTrumps is then reset to NoSuit. If Trumps comes out as NoSuit, none of the display
        ' branches runs and the trump display is left as it was.
        If Not ModVars.TempTrumps = Suits.NoSuit Or ModVars.AbundanceOpen(0) Or ModVars.AbundanceOpen(1) Or ModVars.AbundanceOpen(2) Or ModVars.AbundanceOpen(3) Then

            ModVars.Trumps = ModVars.TempTrumps
            ModVars.TempTrumps = Suits.NoSuit

            If ModVars.Trumps = Suits.Clubs Then
                Table.ImgTrumps.Image = My.Resources.tref
                Table.LblTrumps.Text = "Clubs"
            ElseIf ModVars.Trumps = Suits.Diamonds Then
                Table.ImgTrumps.Image = My.Resources.diamond
                Table.LblTrumps.Text = "Diamonds"
            ElseIf ModVars.Trumps = Suits.Hearts Then
                Table.ImgTrumps.Image = My.Resources.heart
                Table.LblTrumps.Text = "Hearts"
            ElseIf ModVars.Trumps = Suits.Spades Then
                Table.ImgTrumps.Image = My.Resources.spade
                Table.LblTrumps.Text = "Spades"
            End If
        End If

        ' Without an abundance-declared flag, PlayerToStart is left as it was when bidding began
        ' or as CheckAnnounceBid set it.
        If ModVars.AbundanceDeclared(0) Then
            ModVars.PlayerToStart = Players.South
        ElseIf ModVars.AbundanceDeclared(1) Then
            ModVars.PlayerToStart = Players.West
        ElseIf ModVars.AbundanceDeclared(2) Then
            ModVars.PlayerToStart = Players.North
        ElseIf ModVars.AbundanceDeclared(3) Then
            ModVars.PlayerToStart = Players.East
        End If

        ' Restores the plain seat names, removing the pass and beaten texts added during bidding.
        Table.LblSname.Text = My.Settings.Sname
        Table.lblWname.Text = My.Settings.Wname
        Table.LbNName.Text = My.Settings.NName
        Table.LblEName.Text = My.Settings.Ename

        ' A misère or abundance-declared contract forces no trumps and overrides any suit set
        ' above; in this test MisereOpen counts only for seat 0.
        If ModVars.Misere(0) Or ModVars.Misere(1) Or ModVars.Misere(2) Or ModVars.Misere(3) Or ModVars.MisereOpen(0) Or ModVars.AbundanceDeclared(0) Or ModVars.AbundanceDeclared(1) Or ModVars.AbundanceDeclared(2) Or ModVars.AbundanceDeclared(3) Then
            Table.LblTrumps.Text = "No Trumps"
            Table.ImgTrumps.Image = My.Resources.NT
            ModVars.Trumps = Suits.NoSuit
        End If

        ' Win is False under any misère contract, so every bot card in the trick comes from the
        ' lose strategies.
        PlayTrick(ModVars.PlayerToStart, Not MisereContract())

        ModVars.DelayMS = 125

    End Sub

    ''' <summary>
    ''' True when a seat's contract is a misère of either kind.
    ''' </summary>
    Public Function MisereContract() As Boolean
        Return ModVars.Misere(0) Or ModVars.Misere(1) Or ModVars.Misere(2) Or ModVars.Misere(3) Or ModVars.MisereOpen(0) _
            Or ModVars.MisereOpen(1) Or ModVars.MisereOpen(2) Or ModVars.MisereOpen(3)
    End Function

    ''' <summary>
    ''' Picks the lose strategy for the bot's place in the trick, from 1 for leading to 4 for
    ''' playing last; any other TurntoPlay value plays nothing.
    ''' </summary>
    Public Sub PlayCardLose(ByVal Who As Players, ByVal TurntoPlay As Byte)

        Select Case TurntoPlay
            Case 1
                ModSratagies.StrategyFirstCardLose(Who)
            Case 2
                ModSratagies.StrategySecondCardLose(Who)
            Case 3
                ModSratagies.StrategyThirdCardLose(Who)
            Case 4
                ModSratagies.StrategyFourthCardLose(Who)
        End Select

    End Sub

    ''' <summary>
    ''' Plays one trick in seat order from ModVars.PlayerToStart. It records PlayingFirst to
    ''' PlayingFourth and asks each bot for a card through PlayCardWin or PlayCardLose, according to
    ''' Win. It waits on South through DoEventAction with PlayersTurn True, then calls
    ''' CheckWinnerOfTrick. The order always runs South, West, North, East round from the leader.
    ''' </summary>
    Public Sub PlayTrick(ByVal Who As Players, ByVal Win As Boolean)

        ' The four card fields are reset to -1 before anyone plays, so nothing from the previous
        ' trick remains in them.
        ModVars.FirstCard = -1
        ModVars.SecondCard = -1
        ModVars.ThirdCard = -1
        ModVars.FourthCard = -1

        ' Only ModVars.PlayerToStart chooses the branch; a value other than the four seats plays
        ' no trick.
        If ModVars.PlayerToStart = Players.South Then
            ModVars.PlayingFirst = Players.South
            ModVars.PlayingSecond = Players.West
            ModVars.PlayingThird = Players.North
            ModVars.PlayingFourth = Players.East
            ModVars.PlayersTurn = True
            Table.LblInfo.Text = My.Settings.Sname & " please click the card you wish to play."
            ModVars.DoEventAction()
            ModVars.PlayersTurn = False


            ' The number passed is each bot's place in the trick. PlayCardLose chooses its
            ' strategy by this number, while PlayCardWin chooses by comparing the seat with
            ' PlayingSecond to PlayingFourth.
            If Win Then PlayCardWin(Players.West, 2) _
            Else PlayCardLose(Players.West, 2)
            If Win Then PlayCardWin(Players.North, 3) _
            Else PlayCardLose(Players.North, 3)
            If Win Then PlayCardWin(Players.East, 4) _
            Else PlayCardLose(Players.East, 4)
            ' CheckWinnerOfTrick runs in every branch, after all four cards are in.
            ModPlayingGame.CheckWinnerOfTrick()

        ElseIf ModVars.PlayerToStart = Players.West Then
            ModVars.PlayingFirst = Players.West
            ModVars.PlayingSecond = Players.North
            ModVars.PlayingThird = Players.East
            ModVars.PlayingFourth = Players.South
            If Win Then PlayCardWin(Players.West, 1) _
            Else PlayCardLose(Players.West, 1)
            If Win Then PlayCardWin(Players.North, 2) _
           Else PlayCardLose(Players.North, 2)
            If Win Then PlayCardWin(Players.East, 3) _
           Else PlayCardLose(Players.East, 3)
            ' South plays last here; PlayersTurn is True only while DoEventAction runs, and the
            ' prompt is cleared afterwards.
            ModVars.PlayersTurn = True
            Table.LblInfo.Text = My.Settings.Sname & " please click card you wish to play."
            ModVars.DoEventAction()

            Table.LblInfo.Text = ""
            ModVars.ActionCompleted = False
            ModVars.PlayersTurn = False
            ModPlayingGame.CheckWinnerOfTrick()


        ElseIf ModVars.PlayerToStart = Players.North Then
            ModVars.PlayingFirst = Players.North
            ModVars.PlayingSecond = Players.East
            ModVars.PlayingThird = Players.South
            ModVars.PlayingFourth = Players.West
            If Win Then PlayCardWin(Players.North, 1) _
           Else PlayCardLose(Players.North, 1)
            If Win Then PlayCardWin(Players.East, 2) _
           Else PlayCardLose(Players.East, 2)

            ModVars.PlayersTurn = True
            Table.LblInfo.Text = My.Settings.Sname & " please click card you wish to play."
            ModVars.DoEventAction()

            Table.LblInfo.Text = ""
            ModVars.ActionCompleted = False
            ModVars.PlayersTurn = False

            ' West plays fourth in this order, so it plays only after South's card is in.
            If Win Then PlayCardWin(Players.West, 4) _
          Else PlayCardLose(Players.West, 4)
            ModPlayingGame.CheckWinnerOfTrick()


        ElseIf ModVars.PlayerToStart = Players.East Then
            ModVars.PlayingFirst = Players.East
            ModVars.PlayingSecond = Players.South
            ModVars.PlayingThird = Players.West
            ModVars.PlayingFourth = Players.North
            If Win Then PlayCardWin(Players.East, 1) _
          Else PlayCardLose(Players.East, 1)

            ModVars.PlayersTurn = True
            Table.LblInfo.Text = My.Settings.Sname & " please click on card you wish to play."
            ModVars.DoEventAction()

            Table.LblInfo.Text = ""
            ModVars.ActionCompleted = False
            ModVars.PlayersTurn = False
            ' In this branch, West and North follow South with places 3 and 4.
            If Win Then PlayCardWin(Players.West, 3) _
         Else PlayCardLose(Players.West, 3)
            If Win Then PlayCardWin(Players.North, 4) _
          Else PlayCardLose(Players.North, 4)
            ModPlayingGame.CheckWinnerOfTrick()

        End If

    End Sub

    ''' <summary>
    ''' Chooses a win strategy from the seat's place in the trick. PlayTrick sets PlayingFirst to
    ''' the leader and the other three fields to the remaining seats, so a given seat matches
    ''' exactly one of the four tests below. For second to fourth place, the seat equal to
    ''' ModVars.Bidder gets a bidder strategy and any other seat gets a defender strategy.
    ''' </summary>
    Public Sub PlayCardWin(ByVal Who As Players, ByVal WhatOrder As Byte)

        ' The leader gets StrategyFirstCardWin whether or not it is the bidder.
        If ModVars.PlayerToStart = Who Then
            If ModVars.PlayerToStart = ModVars.Bidder Then
                ModSratagies.StrategyFirstCardWin(Who)
            Else
                ModSratagies.StrategyFirstCardWin(Who)
            End If
        End If

        If ModVars.PlayingSecond = Who Then
            If Who = ModVars.Bidder Then
                ModSratagies.StrategySecondCardBidder(Who)
            Else
                ModSratagies.StrategySecondCardDefender(Who)
            End If
        End If

        If ModVars.PlayingThird = Who Then
            If Who = ModVars.Bidder Then
                ModSratagies.StrategyThirdCardBidder(Who)
            Else
                ModSratagies.StrategyThirdCardDefender(Who)
            End If
        End If

        If ModVars.PlayingFourth = Who Then
            If Who = ModVars.Bidder Then
                ModSratagies.StrategyFourthCardBidder(Who)
            Else
                ModSratagies.StrategyFourthCardDefender(Who)
            End If
        End If


    End Sub


End Module
