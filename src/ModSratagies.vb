''' <summary>
''' Picks the card that a computer player puts into the current trick, with one routine for each
''' seat in the trick and each role (bidder or defender), plus a set of Lose routines. Each Strategy
''' routine walks a fixed ladder of candidate picks. A pick is normally accepted when its index is
''' above zero; it is then stored in the shared slot for its seat (FirstCard to FourthCard), handed
''' with the seat number to PlayEm, and the routine exits. Every Strategy routine ends in a message
''' box for the case where nothing was played. Cards indices run from 1 to 52, and each entry
''' carries Position (the holder), TheSuit and Value; the routines also read the shared Bidder,
''' Trumps, BiddersCard and PlayingFirst to PlayingFourth. Later seats read the slots of earlier
''' seats, so the routines must run in trick order, starting with FirstCard set to the led card.
''' </summary>
Module ModSratagies
    ''' <summary>
    ''' Leads a trick. The bidder first works down the trumps from ace to jack. After that, any
    ''' leader tries side-suit aces, then kings, queens, jacks and tens in suit order 0 to 3, then
    ''' its cheapest card outside trumps, and finally its cheapest card of all.
    ''' </summary>
    Sub StrategyFirstCardWin(ByVal Who As Players)
        Dim I As Byte
        Dim J As Byte
        Dim K As Byte
        Dim L As Byte
        Dim M As Byte
        ' Only the bidder opens with trumps. In each of the four loops below, the helper is called
        ' only on the pass where the loop suit equals Trumps, so the rungs run ace, king, queen,
        ' then jack of trumps.
        If Bidder = Who Then
            For I = 0 To 3
                If I = Trumps Then FirstCard = CheckForAce(Who, I)
                If FirstCard > 0 Then
                    PlayEm(Who, 1)
                    Exit Sub
                End If
            Next
            For J = 0 To 3
                If J = Trumps Then FirstCard = CanPlayKing(Who, J)
                If FirstCard > 0 Then
                    PlayEm(Who, 1)
                    Exit Sub
                End If
            Next
            For K = 0 To 3
                If K = Trumps Then FirstCard = CanPlayQueen(Who, K)
                If FirstCard > 0 Then
                    PlayEm(Who, 1)
                    Exit Sub
                End If
            Next
            For L = 0 To 3
                If L = Trumps Then FirstCard = CanPlayJack(Who, L)
                If FirstCard > 0 Then
                    PlayEm(Who, 1)
                    Exit Sub
                End If
            Next
        End If
        ' Side-suit aces are tried for every leader. The M <> Trumps test means this loop never
        ' calls CheckForAce on the trump suit, so a defender does not open the trump ace from
        ' here.
        For M = 0 To 3
            If M <> Trumps Then FirstCard = CheckForAce(Who, M)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        ' From kings down, trumps are no longer excluded: each loop asks its helper about all four
        ' suits. A result of zero or less moves control to the next suit, and then to the next
        ' rank.
        For I = 0 To 3
            FirstCard = CanPlayKing(Who, I)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        For J = 0 To 3
            FirstCard = CanPlayQueen(Who, J)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        For K = 0 To 3
            FirstCard = CanPlayJack(Who, K)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        For L = 0 To 3
            FirstCard = CanPlayTen(Who, L)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        ' When none of the rank helpers found a card, the cheapest card outside trumps is led
        ' before the unrestricted GetLowestCardHand is tried.
        FirstCard = GetLowestCardHandNoTrumps(Who)
        If FirstCard > 0 Then
            PlayEm(Who, 1)
            Exit Sub
        End If
        FirstCard = GetLowestCardHand(Who)
        If FirstCard > 0 Then
            PlayEm(Who, 1)
            Exit Sub
        End If
        ' Reached only when every pick above came back zero or less; no card is played for this
        ' trick.
        MsgBox(" if you can read this then player playing first as defender did not find a card to play")
    End Sub
    ''' <summary>
    ''' Leads in a Lose hand by rank from the bottom: every suit is asked for a two before any suit
    ''' is asked for a three, then a four, and only then is the lowest card in hand taken. Example:
    ''' holding the three of suit 0 and the two of suit 2, the two is led, because the CheckForTwo
    ''' loop reaches suit 2 before the CheckForThree loop starts. FirstCard is reassigned on every
    ''' pass, so each test reads that suit's own result.
    ''' </summary>
    Sub StrategyFirstCardLose(ByVal Who As Players)
        Dim I As Byte
        Dim J As Byte
        Dim K As Byte
        For I = 0 To 3
            FirstCard = CheckForTwo(Who, I)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        For J = 0 To 3
            FirstCard = CheckForThree(Who, J)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        For K = 0 To 3
            FirstCard = CheckForFour(Who, K)
            If FirstCard > 0 Then
                PlayEm(Who, 1)
                Exit Sub
            End If
        Next
        FirstCard = GetLowestCardHand(Who)
        If FirstCard > 0 Then
            PlayEm(Who, 1)
            Exit Sub
        End If
        MsgBox(" if you can read this then player playing first as bidder and loser did not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays second in a Lose hand. When following suit, the bidder, or a defender sitting right
    ''' after a bidder's lead, asks HighestCardUnderCardPlayed for a card beneath FirstCard, while a
    ''' defender ahead of the bidder plays its lowest card of the suit. A player out of the suit
    ''' throws its highest card. The seat tests are independent Ifs, and when one finds nothing the
    ''' block ends on the lowest card of the suit.
    ''' </summary>
    Sub StrategySecondCardLose(ByVal WhichBot As Players)
        Dim I As Byte
        If CheckHasSuit(WhichBot, Cards(FirstCard).TheSuit) Then
            ' Example: a 10 is led and the bidder holds the 9 and 4 of that suit. The helper is
            ' asked for a card under the 10, and only a zero result lets control fall through to
            ' the lowest-card catch-all below.
            If Bidder = WhichBot Then
                SecondCard = HighestCardUnderCardPlayed(WhichBot, FirstCard)
                If SecondCard > 0 Then
                    PlayEm(WhichBot, 2)
                    Exit Sub
                End If
            End If
            If Bidder = PlayingFirst Then
                SecondCard = HighestCardUnderCardPlayed(WhichBot, FirstCard)
                If SecondCard > 0 Then
                    PlayEm(WhichBot, 2)
                    Exit Sub
                End If
            End If
            ' The bidder has not yet played to this trick, so the defender plays low in the suit
            ' instead of measuring against FirstCard.
            If Bidder = PlayingThird Or Bidder = PlayingFourth Then
                SecondCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(WhichBot, 2)
                    Exit Sub
                End If
            End If
            ' Catch-all for every following-suit case left unsettled above. The pick goes to
            ' PlayEm without a zero check, relying on CheckHasSuit having found the led suit in
            ' this hand.
            SecondCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
            PlayEm(WhichBot, 2)
            Exit Sub
        End If
        ' Void in the led suit: the highest card in hand is discarded.
        SecondCard = GetHighestCardHand(WhichBot)
        If SecondCard > 0 Then
            PlayEm(WhichBot, 2)
            Exit Sub
        End If
        ' Last resort: the lowest-indexed card whose Position is WhichBot. If the loop finds none,
        ' SecondCard still holds the helper's result, which the closing test catches as zero or
        ' less.
        For I = 1 To 52
            If Cards(I).Position = WhichBot Then
                SecondCard = I
                PlayEm(WhichBot, 2)
                Exit Sub
            End If
        Next
        If SecondCard <= 0 Then MsgBox("error here card not found strategysecondcard lose")
    End Sub
    ''' <summary>
    ''' Plays third in a Lose hand. The bidder, when following suit, looks for a card under the
    ''' lower of the two cards already down. A defender picks according to the bidder's seat. Anyone
    ''' void in the led suit discards its highest card. Values are compared raw, and TheSuit is
    ''' checked only where the code tests it.
    ''' </summary>
    Sub StrategyThirdCardLose(ByVal WhichBot As Players)
        Dim I As Short
        Dim J As Short
        Dim K As Short
        If CheckHasSuit(WhichBot, Cards(FirstCard).TheSuit) Then
            If Bidder = WhichBot Then
                ' Case where the lead is below the second card: scanning from index 52 down, the
                ' bidder takes the first card it holds of the led suit whose Value is under the
                ' lead. Example: with an 8 led and a Q played second, a held 5 qualifies and a
                ' held J does not.
                For I = 52 To 1 Step -1
                    If Cards(I).Position = WhichBot Then
                        If Cards(I).TheSuit = Cards(FirstCard).TheSuit Then
                            If Cards(FirstCard).Value < Cards(SecondCard).Value Then
                                If Cards(I).Value < Cards(FirstCard).Value Then
                                    ThirdCard = I
                                    PlayEm(WhichBot, 3)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Next
                ' Mirror case where the second card is below the lead: the bidder must go under
                ' the second card instead. Example: with a K led and a 6 played second, holding
                ' the 4 and 9, only the 4 qualifies. If the two Values are equal, neither loop can
                ' fire.
                For J = 52 To 1 Step -1
                    If Cards(J).Position = WhichBot Then
                        If Cards(J).TheSuit = Cards(FirstCard).TheSuit Then
                            If Cards(SecondCard).Value < Cards(FirstCard).Value Then
                                If Cards(J).Value < Cards(SecondCard).Value Then
                                    ThirdCard = J
                                    PlayEm(WhichBot, 3)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Next
                ' No held card went under the lower of the two cards down, so the bidder plays its
                ' lowest card of the suit.
                ThirdCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(WhichBot, 3)
                    Exit Sub
                End If
            End If
            If Bidder <> WhichBot Then
                ' The bidder led. When the second player followed suit below the lead, the
                ' bidder's card is still on top, and this defender also plays its lowest card of
                ' the suit.
                If Bidder = PlayingFirst Then
                    If Cards(SecondCard).TheSuit = Cards(FirstCard).TheSuit Then
                        If Cards(SecondCard).Value < Cards(FirstCard).Value Then
                            ThirdCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                            If ThirdCard > 0 Then
                                PlayEm(WhichBot, 3)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The bidder played second, in suit and above the lead. This defender asks
                ' GetCardUnderCardPlayed for a card beneath FirstCard; for example, with a 6 led
                ' and the bidder's 10 on it, the defender looks for a card under the 6.
                If Bidder = PlayingSecond Then
                    If Cards(SecondCard).TheSuit = Cards(FirstCard).TheSuit Then
                        If Cards(FirstCard).Value < Cards(SecondCard).Value Then
                            ThirdCard = GetCardUnderCardPlayed(WhichBot, FirstCard)
                            If ThirdCard > 0 Then
                                PlayEm(WhichBot, 3)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The second card is a discard, so only the lead matters. The first held card of
                ' the suit with a Value under FirstCard, scanning upward from index 1, is played.
                If Cards(SecondCard).TheSuit <> Cards(FirstCard).TheSuit Then
                    For K = 1 To 52
                        If Cards(K).Position = WhichBot Then
                            If Cards(K).TheSuit = Cards(FirstCard).TheSuit Then
                                If Cards(K).Value < Cards(FirstCard).Value Then
                                    ThirdCard = K
                                    PlayEm(WhichBot, 3)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If
                ' Any following-suit case not settled above ends on the defender's lowest card of
                ' the led suit.
                ThirdCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(WhichBot, 3)
                    Exit Sub
                End If
            End If
        End If
        ' Reached when void in the led suit, or when every suit pick above came back zero or less.
        ' The highest card in hand goes first; failing that, any held card scanning from index 52
        ' down.
        ThirdCard = GetHighestCardHand(WhichBot)
        If ThirdCard > 0 Then
            PlayEm(WhichBot, 3)
            Exit Sub
        End If
        For I = 52 To 1 Step -1
            If Cards(I).Position = WhichBot Then
                ThirdCard = I
                PlayEm(WhichBot, 3)
                Exit Sub
            End If
        Next
        If ThirdCard <= 0 Then MsgBox("error here card not found strategythirdcardlose")
    End Sub
    ''' <summary>
    ''' Plays fourth in a Lose hand, when all three earlier cards are known. The bidder, when
    ''' following suit, tries to get under one of the cards in the trick. A defender works from the
    ''' seat the bidder played in and the Lose comparison helpers for pairs of trick cards. A player
    ''' without the suit throws its highest card.
    ''' </summary>
    Sub StrategyFourthCardLose(ByVal WhichBot As Players)
        Dim I As Short
        Dim J As Short
        Dim K As Short
        Dim L As Short
        Dim M As Short
        Dim N As Short
        Dim O As Short
        Dim P As Integer
        Dim Q As Integer
        Dim R As Integer
        If CheckHasSuit(WhichBot, Cards(FirstCard).TheSuit) Then
            If Bidder = WhichBot Then
                For I = 52 To 1 Step -1
                    If Cards(I).Position = WhichBot Then
                        If Cards(I).TheSuit = Cards(FirstCard).TheSuit Then
                            ' A card qualifies when it is below at least one of the three cards
                            ' already played in the led suit, not below all of them; a discard of
                            ' another suit does not count. With 9, 5 and Q played, a held 7
                            ' qualifies because 7 < 9.
                            If Cards(I).Value < Cards(FirstCard).Value Or (Cards(SecondCard).TheSuit = Cards(FirstCard).TheSuit And Cards(I).Value < Cards(SecondCard).Value) Or (Cards(ThirdCard).TheSuit = Cards(FirstCard).TheSuit And Cards(I).Value < Cards(ThirdCard).Value) Then
                                ' Scanning runs from 52 down, so among qualifying cards the
                                ' highest index is taken.
                                FourthCard = I
                                PlayEm(WhichBot, 4)
                                Exit Sub
                            End If
                        End If
                    End If
                Next
                ' No held card of the suit is under any card in the trick, so the lowest card of
                ' the suit is played.
                FourthCard = GetLowestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                If FourthCard > 0 Then
                    PlayEm(WhichBot, 4)
                    Exit Sub
                End If
            End If
            If Bidder <> WhichBot Then
                ' The bidder led. When either SecondBeatsFirstLose or ThirdBeatsFirstLose is
                ' false, this defender looks for a card under the lead, scanning from index 1;
                ' failing that, it takes the highest-indexed card of the suit.
                If Bidder = PlayingFirst Then
                    If Not SecondBeatsFirstLose() Or Not ThirdBeatsFirstLose() Then
                        For J = 1 To 52
                            If Cards(J).Position = WhichBot Then
                                If Cards(J).TheSuit = Cards(FirstCard).TheSuit Then
                                    If Cards(J).Value < Cards(FirstCard).Value Then
                                        FourthCard = J
                                        PlayEm(WhichBot, 4)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Next
                        ' No card of the suit lies under the lead, so this loop stops at the first
                        ' held card of the suit, counting down from index 52.
                        For K = 52 To 1 Step -1
                            If Cards(K).Position = WhichBot Then
                                If Cards(K).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = K
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                    ' When both tests are true, the first held card of the suit from index 1 is
                    ' played, with no Value test.
                    If SecondBeatsFirstLose() And ThirdBeatsFirstLose() Then
                        For L = 1 To 52
                            If Cards(L).Position = WhichBot Then
                                If Cards(L).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = L
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If
                ' The bidder played second. When both FirstBeatsSecondLose and
                ' ThirdBeatsSecondLose hold, the defender looks for a card under SecondCard;
                ' failing that, it plays the highest-indexed card of the suit.
                If Bidder = PlayingSecond Then
                    If FirstBeatsSecondLose() And ThirdBeatsSecondLose() Then
                        For M = 1 To 52
                            If Cards(M).Position = WhichBot Then
                                If Cards(M).TheSuit = Cards(FirstCard).TheSuit Then
                                    If Cards(M).Value < Cards(SecondCard).Value Then
                                        FourthCard = M
                                        PlayEm(WhichBot, 4)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Next
                        For N = 52 To 1 Step -1
                            If Cards(N).Position = WhichBot Then
                                If Cards(N).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = N
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                    ' When neither test holds, the highest-indexed card of the suit is played at
                    ' once.
                    If Not FirstBeatsSecondLose() And Not ThirdBeatsSecondLose() Then
                        For O = 52 To 1 Step -1
                            If Cards(O).Position = WhichBot Then
                                If Cards(O).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = O
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                    ' Only one of the two tests above matched, so the bidder is already beaten.
                    FourthCard = GetHighestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(WhichBot, 4)
                        Exit Sub
                    End If
                End If
                ' The bidder played third. The same three-way split as for the second seat
                ' applies, measured against ThirdCard with FirstBeatsThirdLose and
                ' SecondBeatsThirdLose.
                If Bidder = PlayingThird Then
                    If FirstBeatsThirdLose() And SecondBeatsThirdLose() Then
                        For P = 1 To 52
                            If Cards(P).Position = WhichBot And Cards(P).TheSuit = Cards(FirstCard).TheSuit Then
                                If Cards(P).Value < Cards(ThirdCard).Value Then
                                    FourthCard = P
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                        For Q = 52 To 1 Step -1
                            If Cards(Q).Position = WhichBot Then
                                If Cards(Q).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = Q
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                    If Not FirstBeatsThirdLose() And Not SecondBeatsThirdLose() Then
                        For R = 52 To 1 Step -1
                            If Cards(R).Position = WhichBot Then
                                If Cards(R).TheSuit = Cards(FirstCard).TheSuit Then
                                    FourthCard = R
                                    PlayEm(WhichBot, 4)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                    ' Reached at least when exactly one of the two tests holds; the highest card
                    ' of the suit is played through GetHighestCardSuit.
                    FourthCard = GetHighestCardSuit(WhichBot, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(WhichBot, 4)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Void in the led suit, or every pick above came back zero or less. The highest card in
        ' hand goes first; failing that, any held card scanning from index 52 down, with R reused
        ' as the loop counter.
        FourthCard = GetHighestCardHand(WhichBot)
        If FourthCard > 0 Then
            PlayEm(WhichBot, 4)
            Exit Sub
        End If
        For R = 52 To 1 Step -1
            If Cards(R).Position = WhichBot Then
                FourthCard = R
                PlayEm(WhichBot, 4)
                Exit Sub
            End If
        Next
        If FourthCard <= 0 Then MsgBox("error here card not found strategy fourth card lost")
    End Sub
    ''' <summary>
    ''' Plays second as the bidder. Holding the led suit, it asks GetCardLowestOverCardPlayed for a
    ''' card above FirstCard, and otherwise plays its lowest card of the suit. When void, it plays
    ''' its lowest trump, and without trumps its lowest card in hand. Example: a side-suit 9 is led
    ''' and the bidder holds none of that suit but has the 3 and Q of trumps, so the trump branch
    ''' asks GetLowestCardSuit for the lowest trump.
    ''' </summary>
    Sub StrategySecondCardBidder(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            SecondCard = GetCardLowestOverCardPlayed(Who, FirstCard)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
            SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
        Else
            If CheckHasSuit(Who, Trumps) Then
                SecondCard = GetLowestCardSuit(Who, Trumps)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
            End If
            SecondCard = GetLowestCardHand(Who)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
            MsgBox(" if you can read this then " & Who & " playing second as bidder did not find a card to play")
        End If
    End Sub
    ''' <summary>
    ''' Plays second as a defender. When following suit, it plays low under a led ace, tries to beat
    ''' a bidder's lead with GetCardBeatPrevious, and otherwise plays its lowest card of the suit.
    ''' When void, it trumps a side-suit lead with its lowest trump, and otherwise discards its
    ''' lowest card outside trumps, then its lowest card of all.
    ''' </summary>
    Sub StrategySecondCardDefender(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            ' An ace lead cannot be topped in its suit, so the lowest card of the suit follows.
            If Cards(FirstCard).Value = ValueForPlaying.Ace Then
                SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
            End If
            ' The bidder led. This defender tries to beat FirstCard within the led suit, and falls
            ' back to its lowest card of the suit.
            If Bidder = PlayingFirst Then
                SecondCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
                SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
            End If
            ' The bidder still has to play third. Against a lead at or above Nine in
            ' ValueForPlaying order, the defender plays its lowest card of the suit.
            If Bidder = PlayingThird AndAlso Cards(FirstCard).Value >= ValueForPlaying.Nine Then
                SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
            End If
            ' Every case still holding the suit and not settled above plays its lowest card of the
            ' led suit here.
            SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
            If Bidder = PlayingFourth AndAlso Cards(FirstCard).Value >= ValueForPlaying.Nine Then
                SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If SecondCard > 0 Then
                    PlayEm(Who, 2)
                    Exit Sub
                End If
            End If
            SecondCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
        End If
        ' Void: a side-suit lead is trumped with the lowest trump. When the lead is itself a
        ' trump, or no trump comes back, control drops to the discards below.
        If Cards(FirstCard).TheSuit <> Trumps Then
            SecondCard = GetLowestCardSuit(Who, Trumps)
            If SecondCard > 0 Then
                PlayEm(Who, 2)
                Exit Sub
            End If
        End If
        SecondCard = GetLowestCardHandNoTrumps(Who)
        If SecondCard > 0 Then
            PlayEm(Who, 2)
            Exit Sub
        End If
        SecondCard = GetLowestCardHand(Who)
        If SecondCard > 0 Then
            PlayEm(Who, 2)
            Exit Sub
        End If
        MsgBox(" if you can read this then " & Who & " playing second as defender did not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays third as the bidder. When following suit, it plays low when an ace holds the trick or
    ''' the second player has trumped. Otherwise it works down the ace, king, queen and jack of the
    ''' led suit before trying to top the highest card of that suit already down. When void, it
    ''' trumps or overtrumps, then discards low.
    ''' </summary>
    Sub StrategyThirdCardBidder(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            ' An ace of the led suit or of trumps already in the trick cannot be beaten in suit, so
            ' the bidder plays low.
            If AceHolds(FirstCard) Or AceHolds(SecondCard) Then
                ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
            End If
            ' A side-suit lead trumped by the second player cannot be beaten by following suit, so
            ' the bidder plays low.
            If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit = Trumps Then
                ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
            End If
            ' The second player discarded from a side suit, so only the lead counts. The bidder
            ' tries honours of the led suit first, then GetCardBeatPrevious against FirstCard,
            ' then its lowest card of the suit.
            If Cards(SecondCard).TheSuit <> Cards(FirstCard).TheSuit And Cards(SecondCard).TheSuit <> Trumps Then
                ThirdCard = CheckForAce(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = CanPlayKing(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = CanPlayQueen(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = CanPlayJack(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
            End If
            ' Both cards are in the led suit, so the higher of the two is the one to beat.
            ' Example: with a 10 led and a J played second, the second branch runs, and after the
            ' honour helpers GetCardBeatPrevious is asked to top the J, not the 10.
            If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit Then
                If Cards(FirstCard).Value > Cards(SecondCard).Value Then
                    ThirdCard = CheckForAce(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayKing(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayQueen(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayJack(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
                If Cards(SecondCard).Value > Cards(FirstCard).Value Then
                    ThirdCard = CheckForAce(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayKing(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayQueen(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = CanPlayJack(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = GetCardBeatPrevious(Who, SecondCard, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                    ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Void, with no trump in the trick so far: the bidder trumps with its lowest trump.
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Trumps Then
            ThirdCard = GetLowestCardSuit(Who, Trumps)
            If ThirdCard > 0 Then
                PlayEm(Who, 3)
                Exit Sub
            End If
        End If
        ' Overtrump case: the second player trumped a side-suit lead, so GetCardBeatPrevious is
        ' asked for a trump above SecondCard.
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit = Trumps Then
            ThirdCard = GetCardBeatPrevious(Who, SecondCard, Trumps)
            If ThirdCard > 0 Then
                PlayEm(Who, 3)
                Exit Sub
            End If
        End If
        ' Nothing above was played: discard the cheapest card outside trumps, then the cheapest
        ' card of all.
        ThirdCard = GetLowestCardHandNoTrumps(Who)
        If ThirdCard > 0 Then
            PlayEm(Who, 3)
            Exit Sub
        End If
        ThirdCard = GetLowestCardHand(Who)
        If ThirdCard > 0 Then
            PlayEm(Who, 3)
            Exit Sub
        End If
        MsgBox(Who & " if you here then " & Who & "  third card as bidder did not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays third as a defender, steering by the bidder's seat and by FirstBeatsSecond, which
    ''' compares the two cards already down. When following suit, it either tries
    ''' GetCardBeatPrevious against the bidder's card or plays low. When void, it trumps, overtrumps
    ''' or discards on the same split, with shared low discards as the fallback.
    ''' </summary>
    Sub StrategyThirdCardDefender(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            ' The bidder led. A true FirstBeatsSecond sends the defender after FirstCard; a false
            ' one leads to its lowest card of the suit.
            If Bidder = PlayingFirst Then
                If FirstBeatsSecond() Then
                    ThirdCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                Else
                    ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
            End If
            ' With the bidder still to play, a defender's card leads the trick, so the defender plays low.
            If Bidder = PlayingFourth And Not FirstBeatsSecond() Then
                ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
            End If
            ' The bidder played second. A false FirstBeatsSecond sends the defender after
            ' SecondCard in the led suit; a true one leads to its lowest card of the suit.
            If Bidder = PlayingSecond Then
                If Not FirstBeatsSecond() Then
                    ThirdCard = GetCardBeatPrevious(Who, SecondCard, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                Else
                    ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
                If FirstBeatsSecond() Then
                    ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
            End If
            ' Catch-all for following suit, played without a zero check and relying on
            ' CheckHasSuit having found the led suit.
            ThirdCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
            PlayEm(Who, 3)
            Exit Sub
        Else
            ' Void, with the bidder leading. A false FirstBeatsSecond leads to a discard outside
            ' trumps; a true one on a side-suit lead leads to the lowest trump. The general
            ' discards follow either way.
            If Bidder = PlayingFirst Then
                If Not FirstBeatsSecond() Then
                    ThirdCard = GetLowestCardHandNoTrumps(Who)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
                If FirstBeatsSecond() Then
                    If Cards(FirstCard).TheSuit <> Trumps Then
                        ThirdCard = GetLowestCardSuit(Who, Trumps)
                        If ThirdCard > 0 Then
                            PlayEm(Who, 3)
                            Exit Sub
                        End If
                    End If
                End If
                ThirdCard = GetLowestCardHandNoTrumps(Who)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
                ThirdCard = GetLowestCardHand(Who)
                If ThirdCard > 0 Then
                    PlayEm(Who, 3)
                    Exit Sub
                End If
            End If
            ' Void, with the bidder second. A side-suit trick with no trump yet is trumped low,
            ' and a bidder's trump on a side-suit lead is overtrumped via GetCardBeatPrevious;
            ' both apply only when FirstBeatsSecond is false.
            If Bidder = PlayingSecond Then
                If Not FirstBeatsSecond() And Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Trumps Then
                    ThirdCard = GetLowestCardSuit(Who, Trumps)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
                If Not FirstBeatsSecond() And Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit = Trumps Then
                    ThirdCard = GetCardBeatPrevious(Who, SecondCard, Trumps)
                    If ThirdCard > 0 Then
                        PlayEm(Who, 3)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Shared fallback for every case left open above: the cheapest card outside trumps, then
        ' the cheapest card of all.
        ThirdCard = GetLowestCardHandNoTrumps(Who)
        If ThirdCard > 0 Then
            PlayEm(Who, 3)
            Exit Sub
        End If
        ThirdCard = GetLowestCardHand(Who)
        If ThirdCard > 0 Then
            PlayEm(Who, 3)
            Exit Sub
        End If
        MsgBox(" if you can read this then " & Who & " did not find card playing third as defender")
    End Sub
    ''' <summary>
    ''' Plays fourth as the bidder, last to the trick. When following suit, it plays low under a
    ''' holding ace, and otherwise tries GetCardBeatPrevious against the highest card of the led
    ''' suit among those down, ending on its lowest card of the suit. When void, it trumps,
    ''' overtrumps a single trump, or discards low.
    ''' </summary>
    Sub StrategyFourthCardBidder(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            ' An ace of the led suit or of trumps in the trick cannot be beaten in suit, so the
            ' bidder plays low.
            If AceHolds(FirstCard) Or AceHolds(SecondCard) Or AceHolds(ThirdCard) Then
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If FourthCard > 0 Then
                    PlayEm(Who, 4)
                    Exit Sub
                End If
            End If
            ' All three cards are in the led suit, so the highest of them is the target. Example:
            ' with a 7, Q and 9 down, only the second test holds, so GetCardBeatPrevious is asked
            ' to top the Q. A zero result ends on the lowest card of the suit, played without a
            ' zero check.
            If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit And Cards(ThirdCard).TheSuit = Cards(FirstCard).TheSuit Then
                If Cards(FirstCard).Value > Cards(SecondCard).Value And Cards(FirstCard).Value > Cards(ThirdCard).Value Then
                    FourthCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                If Cards(SecondCard).Value > Cards(FirstCard).Value And Cards(SecondCard).Value > Cards(ThirdCard).Value Then
                    FourthCard = GetCardBeatPrevious(Who, SecondCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                If Cards(ThirdCard).Value > Cards(FirstCard).Value And Cards(ThirdCard).Value > Cards(SecondCard).Value Then
                    FourthCard = GetCardBeatPrevious(Who, ThirdCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                PlayEm(Who, 4)
                Exit Sub
            End If
            ' The third player discarded from a side suit, so the higher of the first two cards is
            ' the target.
            If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit And Cards(ThirdCard).TheSuit <> Cards(FirstCard).TheSuit Then
                If Cards(ThirdCard).TheSuit <> Trumps Then
                    If Cards(FirstCard).Value > Cards(SecondCard).Value Then
                        FourthCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                        If FourthCard > 0 Then
                            PlayEm(Who, 4)
                            Exit Sub
                        End If
                    End If
                    If Cards(SecondCard).Value > Cards(FirstCard).Value Then
                        FourthCard = GetCardBeatPrevious(Who, SecondCard, Cards(FirstCard).TheSuit)
                        If FourthCard > 0 Then
                            PlayEm(Who, 4)
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' The second player discarded from a side suit on a side-suit lead, so the higher of
            ' the first and third cards is the target.
            If Cards(FirstCard).TheSuit = Cards(ThirdCard).TheSuit And Cards(SecondCard).TheSuit <> Cards(FirstCard).TheSuit Then
                If Cards(SecondCard).TheSuit <> Trumps And Cards(FirstCard).TheSuit <> Trumps Then
                    If Cards(FirstCard).Value > Cards(ThirdCard).Value Then
                        FourthCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                        If FourthCard > 0 Then
                            PlayEm(Who, 4)
                            Exit Sub
                        End If
                    End If
                    If Cards(ThirdCard).Value > Cards(FirstCard).Value Then
                        FourthCard = GetCardBeatPrevious(Who, ThirdCard, Cards(FirstCard).TheSuit)
                        If FourthCard > 0 Then
                            PlayEm(Who, 4)
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Repeats the first-beats-second test of the earlier block without checking the third
            ' card's suit, but only for a side-suit lead; it therefore also runs when the third
            ' player has trumped.
            If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit And Cards(ThirdCard).TheSuit <> Cards(FirstCard).TheSuit Then
                If Cards(FirstCard).Value > Cards(SecondCard).Value And Cards(FirstCard).TheSuit <> Trumps Then
                    FourthCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
            End If
            ' Any following-suit case left open plays the lowest card of the led suit.
            FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Void on a trump lead: the lowest card in hand is thrown.
        If Cards(FirstCard).TheSuit = Trumps Then
            FourthCard = GetLowestCardHand(Who)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Void, with no trump in the trick: the lowest trump takes it.
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Trumps And Cards(ThirdCard).TheSuit <> Trumps Then
            FourthCard = GetLowestCardSuit(Who, Trumps)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Exactly one trump is down, from the second or the third player, and GetCardBeatPrevious
        ' is asked for a higher trump. When both the second and third cards are trumps, neither
        ' test matches and the bidder discards below.
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit = Trumps And Cards(ThirdCard).TheSuit <> Trumps Then
            FourthCard = GetCardBeatPrevious(Who, SecondCard, Trumps)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Trumps And Cards(ThirdCard).TheSuit = Trumps Then
            FourthCard = GetCardBeatPrevious(Who, ThirdCard, Trumps)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Discards: the cheapest card outside trumps, then the cheapest card of all.
        FourthCard = GetLowestCardHandNoTrumps(Who)
        If FourthCard > 0 Then
            PlayEm(Who, 4)
            Exit Sub
        End If
        FourthCard = GetLowestCardHand(Who)
        If FourthCard > 0 Then
            PlayEm(Who, 4)
            Exit Sub
        End If
        MsgBox(" if you can read this then " & Who & " playing fourth as bidder did not find a card")
    End Sub
    ''' <summary>
    ''' Plays fourth as a defender, keyed on BiddersCard, which must equal the trick slot holding
    ''' the bidder's card. When the Beats helpers show the bidder's card already beaten, the
    ''' defender plays low or discards. When it still stands, the defender tries to top it in suit
    ''' or by trumping. If BiddersCard matches none of the three slots, only the low play under an
    ''' ace can happen; otherwise the closing message shows.
    ''' </summary>
    Sub StrategyFourthCardDefender(ByVal Who As Players)
        If CheckHasSuit(Who, Cards(FirstCard).TheSuit) Then
            ' An ace of the led suit or of trumps in the trick cannot be beaten in suit, so the
            ' defender plays low.
            If AceHolds(FirstCard) Or AceHolds(SecondCard) Or AceHolds(ThirdCard) Then
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                If FourthCard > 0 Then
                    PlayEm(Who, 4)
                    Exit Sub
                End If
            End If
            ' The bidder led. When either FirstBeatsSecond or FirstBeatsThird is false, the
            ' defender plays low; only when both are true does it try to top FirstCard.
            If BiddersCard = FirstCard Then
                If Not FirstBeatsSecond() Or Not FirstBeatsThird() Then
                    FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                Else
                    FourthCard = GetCardBeatPrevious(Who, FirstCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                ' Catch-all after a zero result, played without a zero check.
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                PlayEm(Who, 4)
                Exit Sub
            End If
            ' The bidder played second. If the lead or the third card beats it, the defender plays
            ' low; if neither does, the defender tries to top SecondCard.
            If BiddersCard = SecondCard Then
                If ThirdBeatsSecond() Or FirstBeatsSecond() Then
                    FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                If Not ThirdBeatsSecond() And Not FirstBeatsSecond() Then
                    FourthCard = GetCardBeatPrevious(Who, SecondCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                PlayEm(Who, 4)
                Exit Sub
            End If
            ' The same split applies for a bidder in third seat, against ThirdCard, using
            ' SecondBeatsThird and FirstBeatsThird.
            If BiddersCard = ThirdCard Then
                If SecondBeatsThird() Or FirstBeatsThird() Then
                    FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                If Not SecondBeatsThird() And Not FirstBeatsThird() Then
                    FourthCard = GetCardBeatPrevious(Who, ThirdCard, Cards(FirstCard).TheSuit)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                FourthCard = GetLowestCardSuit(Who, Cards(FirstCard).TheSuit)
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Void, with the bidder leading. When neither FirstBeatsSecond nor FirstBeatsThird holds,
        ' the defender discards outside trumps. When both hold on a side-suit lead, it trumps low.
        ' The mixed case and any zero result fall through to the discards.
        If BiddersCard = FirstCard Then
            If Not FirstBeatsSecond() And Not FirstBeatsThird() Then
                FourthCard = GetLowestCardHandNoTrumps(Who)
                If FourthCard > 0 Then
                    PlayEm(Who, 4)
                    Exit Sub
                End If
            End If
            If FirstBeatsSecond() And FirstBeatsThird() Then
                If Cards(FirstCard).TheSuit <> Trumps Then
                    FourthCard = GetLowestCardSuit(Who, Trumps)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
            End If
            FourthCard = GetLowestCardHandNoTrumps(Who)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
            FourthCard = GetLowestCardHand(Who)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Void, with the bidder second. If the bidder's card is beaten, the defender discards. If
        ' it is not, the defender trumps low over a side-suit SecondCard or overtrumps a trump
        ' SecondCard.
        If BiddersCard = SecondCard Then
            If ThirdBeatsSecond() Or FirstBeatsSecond() Then
                FourthCard = GetLowestCardHandNoTrumps(Who)
                If FourthCard > 0 Then
                    PlayEm(Who, 4)
                    Exit Sub
                End If
            End If
            If Not ThirdBeatsSecond() And Not FirstBeatsSecond() Then
                If Cards(SecondCard).TheSuit <> Trumps Then
                    FourthCard = GetLowestCardSuit(Who, Trumps)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
            End If
            If Not ThirdBeatsSecond() And Not FirstBeatsSecond() Then
                If Cards(SecondCard).TheSuit = Trumps Then
                    FourthCard = GetCardBeatPrevious(Who, SecondCard, Trumps)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
            End If
            FourthCard = GetLowestCardHandNoTrumps(Who)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
            FourthCard = GetLowestCardHand(Who)
            If FourthCard > 0 Then
                PlayEm(Who, 4)
                Exit Sub
            End If
        End If
        ' Void, with the bidder third: the same split applies. At the end, the lowest card in hand
        ' is played without a zero check.
        If BiddersCard = ThirdCard Then
            If SecondBeatsThird() Or FirstBeatsThird() Then
                FourthCard = GetLowestCardHandNoTrumps(Who)
                If FourthCard > 0 Then
                    PlayEm(Who, 4)
                    Exit Sub
                End If
            End If
            If Not SecondBeatsThird() And Not FirstBeatsThird() Then
                If Cards(ThirdCard).TheSuit = Trumps Then
                    FourthCard = GetCardBeatPrevious(Who, ThirdCard, Trumps)
                    ' The extra Value test rejects a pick that does not outrank the bidder's
                    ' trump; control then moves to a discard outside trumps.
                    If FourthCard > 0 And Cards(FourthCard).Value > Cards(ThirdCard).Value Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                    FourthCard = GetLowestCardHandNoTrumps(Who)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                If Cards(ThirdCard).TheSuit <> Trumps Then
                    FourthCard = GetLowestCardSuit(Who, Trumps)
                    If FourthCard > 0 Then
                        PlayEm(Who, 4)
                        Exit Sub
                    End If
                End If
                FourthCard = GetLowestCardHand(Who)
                PlayEm(Who, 4)
                Exit Sub
            End If
            FourthCard = GetLowestCardHand(Who)
            PlayEm(Who, 4)
            Exit Sub
        End If
        ' Reached when no branch above played a card, for example when BiddersCard matches none of
        ' the three slots.
        MsgBox(" if you can read this then 4th player defending failed to find a card")
    End Sub
    ''' <summary>
    ''' True when the card in the trick is an ace of the led suit or of trumps, which no card of the
    ''' led suit can beat. An ace discarded from another suit does not count.
    ''' </summary>
    Private Function AceHolds(ByVal C As Short) As Boolean
        ' Reads FirstCard and Trumps, so it gives a meaningful answer only once the lead is set.
        ' Example: with suit 1 led and suit 3 as trumps, an ace of suit 1 or suit 3 counts, and an
        ' ace of suit 0 does not. Neither And nor Or short-circuits here, so every comparison is
        ' evaluated.
        Return Cards(C).Value = ValueForPlaying.Ace And (Cards(C).TheSuit = Cards(FirstCard).TheSuit Or Cards(C).TheSuit = Trumps)
    End Function
End Module
