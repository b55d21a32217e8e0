''' <summary>
''' Helpers for a trick-taking card game that work on the shared arrays Cards (card data, indexed 1
''' to 52) and TheCards (the card controls on screen). NameCards fixes each card's identity by its
''' index: blocks of 13 per suit, with ranks rising inside each block. Most lookups depend on that
''' layout, so an upward scan meets the lowest card of a suit first, a downward scan meets the
''' highest, and index i+1 is the next rank up in the same suit. A lookup that finds nothing returns
''' 0, which no card uses. The comparison functions read the shared FirstCard, SecondCard, ThirdCard
''' and Trumps, so those must be set before they are called.
''' </summary>
Module ModCardFunctions

    ''' <summary>
    ''' Gives each card its suit, value and short printable name from its index: each block of 13
    ''' runs from Two up to Ace, in the suit order of Suits. Index 12 is the King of clubs, KC.
    ''' </summary>
    Public Sub NameCards()
        ' Ranks is indexed by the position inside a suit block (0 to 12), and SuitLetters by the
        ' block number (0 to 3), so both follow the same index arithmetic as the suit and value.
        Dim Ranks() As String = {"2", "3", "4", "5", "6", "7", "8", "9", "10", "J", "Q", "K", "A"}
        Dim SuitLetters() As String = {"C", "D", "H", "S"}
        For i As Short = 1 To 52
            ' Integer division gives the block: for i = 27, (26) \ 13 = 2, the third suit, and
            ' (26) Mod 13 + 2 = 2 makes it a Two, named "2H".
            Cards(i).TheSuit = CType((i - 1) \ 13, Suits)
            ' The offset of 2 makes the numeric values run from 2 for a Two to 14 for an Ace, so
            ' the > and < value comparisons below order ranks correctly.
            Cards(i).Value = CType((i - 1) Mod 13 + 2, ValueForPlaying)
            Cards(i).CardName = Ranks((i - 1) Mod 13) & SuitLetters((i - 1) \ 13)
        Next
    End Sub

    ''' <summary>
    ''' Swaps each card control's place in the stack with a random other one and brings it to the
    ''' front, so the order on screen changes.
    ''' </summary>
    Public Sub PlayShuffle()
        ' A new Random on each call is seeded from the clock.
        Dim Rng As New Random()
        For i As Short = 1 To 52
            ' Next(1, 53) excludes its upper bound, so j is 1 to 52, and it can equal i, which
            ' leaves that card where it was.
            Dim j As Integer = Rng.Next(1, 53)
            ' Only the on-screen locations of TheCards swap; the Cards array and its
            ' index-to-identity layout stay as NameCards left them.
            Dim Spot As Point = TheCards(i).Location
            TheCards(i).Location = TheCards(j).Location
            TheCards(j).Location = Spot
            ' BringToFront on j changes the z-order, so overlapping controls are stacked in a new
            ' order.
            TheCards(j).BringToFront()
        Next
    End Sub

    ''' <summary>
    ''' Loads each card's face image, stored in My.Resources under its printable name.
    ''' </summary>
    Public Sub GetThePicCard()
        For i As Short = 1 To 52
            ' This needs NameCards to have run first, because the resource key is the CardName it
            ' builds, such as "KC".
            Cards(i).CardImage = CType(My.Resources.ResourceManager.GetObject(Cards(i).CardName), Image)
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any card held by WhichBot (its Position equals WhichBot) is in WhichSuit; it
    ''' is False when that player holds none of the suit.
    ''' </summary>
    Public Function CheckHasSuit(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Boolean
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso Cards(i).TheSuit = WhichSuit Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the index of WhichBot's Ace of WhichSuit, or 0 when the player does not hold it.
    ''' </summary>
    Public Function CheckForAce(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Ace AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                Return i
            End If
        Next
        ' Nothing converted to Short is 0, the not-found value that callers can test for.
        Return Nothing
    End Function
    ''' <summary>
    ''' Same search as CheckForAce for the Two; the Two of a suit sits at the first index of that
    ''' suit's block.
    ''' </summary>
    Public Function CheckForTwo(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Two AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                Return i
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' By the NameCards layout a King at index i has the Ace of its suit at i + 1, so this returns
    ''' WhichBot's King only once that Ace has been played, for example King of clubs 12 with Ace of
    ''' clubs 13.
    ''' </summary>
    Public Function CanPlayKing(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = WhichSuit AndAlso _
                Cards(i).Value = ValueForPlaying.King AndAlso _
                Cards(i + 1).CardPlayed = True Then
                Return i
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The Queen's next two indices are the King and Ace of its suit, so the Queen is returned only
    ''' when both have been played; otherwise the result is 0.
    ''' </summary>
    Public Function CanPlayQueen(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = WhichSuit AndAlso _
                Cards(i).Value = ValueForPlaying.Queen AndAlso _
                (Cards(i + 1).CardPlayed = True _
                And Cards(i + 2).CardPlayed = True) Then
                Return i
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A Ten at index i is followed by the Jack, Queen, King and Ace of its suit, so all four
    ''' higher cards must be played before the Ten is offered.
    ''' </summary>
    Public Function CanPlayTen(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Integer = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Ten AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                If Cards(i + 1).CardPlayed = True And _
                    Cards(i + 2).CardPlayed = True And _
                    Cards(i + 3).CardPlayed = True And _
                    Cards(i + 4).CardPlayed = True Then
                    Return i
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' A Jack needs the Queen, King and Ace above it (i + 1 to i + 3) played before it is returned.
    ''' </summary>
    Public Function CanPlayJack(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Jack AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                If Cards(i + 1).CardPlayed = True And _
                          Cards(i + 2).CardPlayed = True And _
                          Cards(i + 3).CardPlayed = True Then
                    Return i
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Scans rank by rank from Two upward and returns the first non-trump match; inside one rank
    ''' the lowest index wins, so clubs come before the later suits in the Suits order. It returns 0
    ''' when WhichBot holds only trumps or no cards.
    ''' </summary>
    Public Function GetLowestCardHandNoTrumps(ByVal WhichBot As Players) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Two Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Three Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next

        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Four Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Five Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Six Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Seven Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Eight Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Nine Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Ten Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Jack Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Queen Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.King Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                                        Cards(i).Value = ValueForPlaying.Ace Then
                If Cards(i).TheSuit <> Trumps Then
                    Return i
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same rank-by-rank search as GetLowestCardHandNoTrumps but trumps are allowed, so a player
    ''' holding any card always gets a nonzero index.
    ''' </summary>
    Public Function GetLowestCardHand(ByVal WhichBot As Players) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Two Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Three Then
                Return i
            End If
        Next

        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Four Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Five Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Six Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Seven Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Eight Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Nine Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Ten Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Jack Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Queen Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.King Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                                        Cards(i).Value = ValueForPlaying.Ace Then
                Return i
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The suit tested is the suit of the shared FirstCard, not of CardPlayed; only the value is
    ''' taken from CardPlayed.
    ''' </summary>
    Public Function GetCardLowestOverCardPlayed(ByVal WhichBot As Players, ByVal CardPlayed As Short) As Short

        ' Indices rise with rank inside a suit, so the first match going upward is the lowest card
        ' of that suit that beats CardPlayed's value.
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = Cards(FirstCard).TheSuit AndAlso _
                Cards(i).Value > Cards(CardPlayed).Value Then
                Return i
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The first index found in the suit is that suit's lowest card held, because values rise with
    ''' index in each block.
    ''' </summary>
    Public Function GetLowestCardSuit(ByVal WhichBot As Players, ByVal TheSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = TheSuit Then
                Return i
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns WhichBot's lowest card of WhichSuit whose value is above WhichCard's, or 0 when none
    ''' is higher.
    ''' </summary>
    Public Function GetCardBeatPrevious(ByVal WhichBot As Players, ByVal WhichCard As Short, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso Cards(i).TheSuit = WhichSuit AndAlso _
                Cards(i).Value > Cards(WhichCard).Value Then
                Return i
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Decides whether FirstCard wins against SecondCard: same suit goes by value, a trump beats a
    ''' non-trump, and when neither is trump and the suits differ the first card wins.
    ''' </summary>
    Public Function FirstBeatsSecond() As Boolean
        If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit Then
            If Cards(FirstCard).Value > Cards(SecondCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(FirstCard).TheSuit <> Trumps AndAlso Cards(SecondCard).TheSuit = Trumps Then
            Return False
        ElseIf Cards(FirstCard).TheSuit = Trumps AndAlso Cards(SecondCard).TheSuit <> Trumps Then
            Return True
        ElseIf Cards(FirstCard).TheSuit <> Trumps AndAlso Cards(SecondCard).TheSuit <> Trumps AndAlso _
            Cards(SecondCard).TheSuit <> Cards(FirstCard).TheSuit Then
            Return True
        End If
        Return Nothing

    End Function
    ''' <summary>
    ''' Same search as CheckForAce for the Three of WhichSuit.
    ''' </summary>
    Public Function CheckForThree(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Three AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                Return i
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the index of WhichBot's Four of WhichSuit; when no card matches, the loop ends
    ''' without a Return and the function yields 0, the Short default.
    ''' </summary>
    Public Function CheckForFour(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).Value = ValueForPlaying.Four AndAlso _
                Cards(i).TheSuit = WhichSuit Then
                Return i
            End If
        Next
    End Function

    ''' <summary>
    ''' The suit comes from CardPlayed itself; leaving the loop without a match yields 0.
    ''' </summary>
    Public Function HighestCardUnderCardPlayed(ByVal WhichBot As Players, ByVal CardPlayed As Short) As Short
        ' Scanning downward meets the highest values of a suit first, so the first match is the
        ' highest card still under CardPlayed.
        For i As Integer = 52 To 1 Step -1
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = Cards(CardPlayed).TheSuit AndAlso _
                Cards(i).Value < Cards(CardPlayed).Value Then
                Return i
            End If
        Next
    End Function
    ''' <summary>
    ''' Mirror of GetLowestCardHand: ranks are tried from Ace down, and inside one rank the lowest
    ''' index wins; with no cards held the function yields 0.
    ''' </summary>
    Public Function GetHighestCardHand(ByVal WhichBot As Players) As Short
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Ace Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.King Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Queen Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Jack Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Ten Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                            Cards(i).Value = ValueForPlaying.Nine Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                          Cards(i).Value = ValueForPlaying.Eight Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                          Cards(i).Value = ValueForPlaying.Seven Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                           Cards(i).Value = ValueForPlaying.Six Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                           Cards(i).Value = ValueForPlaying.Five Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                           Cards(i).Value = ValueForPlaying.Four Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                           Cards(i).Value = ValueForPlaying.Three Then
                Return i
            End If
        Next
        For i As Short = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
                                        Cards(i).Value = ValueForPlaying.Two Then
                Return i
            End If
        Next
    End Function
    ''' <summary>
    ''' Like HighestCardUnderCardPlayed, but the suit is taken from the shared FirstCard rather than
    ''' from CardPlayed.
    ''' </summary>
    Public Function GetCardUnderCardPlayed(ByVal WhichBot As Players, ByVal CardPlayed As Short) As Short
        For i As Short = 52 To 1 Step -1
            If Cards(i).Position = WhichBot AndAlso _
                Cards(i).TheSuit = Cards(FirstCard).TheSuit AndAlso _
                Cards(i).Value < Cards(CardPlayed).Value Then
                Return i
            End If
        Next
    End Function

    ''' <summary>
    ''' True only when both cards share a suit and the second is lower; with differing suits the
    ''' function ends without a Return and yields False.
    ''' </summary>
    Public Function SecondBeatsFirstLose() As Boolean
        If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit Then
            If Cards(SecondCard).Value < Cards(FirstCard).Value Then Return True
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same test as SecondBeatsFirstLose, applied to ThirdCard against FirstCard.
    ''' </summary>
    Public Function ThirdBeatsFirstLose() As Boolean
        If Cards(FirstCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(ThirdCard).Value < Cards(FirstCard).Value Then Return True
            Return False
        End If
    End Function
    ''' <summary>
    ''' The first loop returns the Ace directly when held; otherwise the downward scan from 52 meets
    ''' the highest card of the suit first.
    ''' </summary>
    Public Function GetHighestCardSuit(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short
        For i As Integer = 1 To 52
            If Cards(i).Position = WhichBot AndAlso _
            Cards(i).TheSuit = WhichSuit AndAlso _
            Cards(i).Value = ValueForPlaying.Ace Then
                Return i
            End If
        Next
        For i As Integer = 52 To 1 Step -1
            If Cards(i).Position = WhichBot AndAlso _
            Cards(i).TheSuit = WhichSuit Then
                Return i
            End If
        Next
        ' 0 means WhichBot holds no card of WhichSuit.
        Return 0
    End Function
    ''' <summary>
    ''' True when FirstCard is lower than SecondCard in the same suit, and for any two cards of
    ''' different suits regardless of trumps.
    ''' </summary>
    Public Function FirstBeatsSecondLose() As Boolean
        If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit Then
            If Cards(FirstCard).Value < Cards(SecondCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(FirstCard).TheSuit <> Cards(SecondCard).TheSuit Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' This returns True when the third card is lower in the shared suit, or when the suits differ.
    ''' </summary>
    Public Function ThirdBeatsSecondLose() As Boolean
        If Cards(SecondCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(ThirdCard).Value < Cards(SecondCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(ThirdCard).TheSuit <> Cards(SecondCard).TheSuit Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' True when FirstCard is lower than ThirdCard in the same suit, or when their suits differ.
    ''' </summary>
    Public Function FirstBeatsThirdLose() As Boolean
        If Cards(FirstCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(FirstCard).Value < Cards(ThirdCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(ThirdCard).TheSuit <> Cards(FirstCard).TheSuit Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when the second card is lower than the third in the same suit, or when the suits differ.
    ''' </summary>
    Public Function SecondBeatsThirdLose() As Boolean
        If Cards(SecondCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(SecondCard).Value < Cards(ThirdCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(ThirdCard).TheSuit <> Cards(SecondCard).TheSuit Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Decides whether FirstCard wins against ThirdCard: same suit goes by value, an off-suit
    ''' non-trump third card loses, and a trump third card against a non-trump first wins.
    ''' </summary>
    Public Function FirstBeatsThird() As Boolean
        If Cards(FirstCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(FirstCard).Value > Cards(ThirdCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(ThirdCard).TheSuit <> Trumps AndAlso Cards(ThirdCard).TheSuit <> Cards(FirstCard).TheSuit Then
            Return True
        ElseIf Cards(FirstCard).TheSuit = Trumps AndAlso Cards(ThirdCard).TheSuit <> Trumps Then
            Return True
        ElseIf Cards(FirstCard).TheSuit <> Trumps AndAlso Cards(ThirdCard).TheSuit = Trumps Then
            Return False

        End If
    End Function
    ''' <summary>
    ''' Decides whether ThirdCard wins against SecondCard; besides the value and trump cases, a
    ''' third card that follows the lead wins over a second card that neither followed nor trumped.
    ''' Other cases end without a Return and yield False.
    ''' </summary>
    Public Function ThirdBeatsSecond() As Boolean
        If Cards(SecondCard).TheSuit = Cards(ThirdCard).TheSuit Then
            If Cards(ThirdCard).Value > Cards(SecondCard).Value Then
                Return True
            Else
                Return False
            End If
        ElseIf Cards(SecondCard).TheSuit <> Trumps AndAlso Cards(ThirdCard).TheSuit = Trumps Then
            Return True
        ElseIf Cards(SecondCard).TheSuit = Trumps AndAlso Cards(ThirdCard).TheSuit <> Trumps Then
            Return False

        ElseIf Cards(SecondCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Cards(FirstCard).TheSuit AndAlso _
            Cards(ThirdCard).TheSuit = Cards(FirstCard).TheSuit Then
            ' Example: hearts led, the second card a club with trumps spades, the third a heart,
            ' so the third card wins.
            Return True
        End If
    End Function

    ''' <summary>
    ''' When the second and third cards share a suit, the higher value decides the result. Equal
    ''' values fall through to the trump tests.
    ''' </summary>
    Public Function SecondBeatsThird() As Boolean
        If Cards(ThirdCard).TheSuit = Cards(SecondCard).TheSuit Then
            If Cards(SecondCard).Value > Cards(ThirdCard).Value Then
                Return True
            ElseIf Cards(SecondCard).Value < Cards(ThirdCard).Value Then
                Return False
            End If
        End If

        ' Here the two cards differ in suit or tie in value; a trump second card wins over a
        ' non-trump third when the lead was not trumps.
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit = Trumps And _
            Cards(ThirdCard).TheSuit <> Trumps Then
            Return True
        End If
        If Cards(FirstCard).TheSuit <> Trumps And Cards(SecondCard).TheSuit <> Trumps And _
            Cards(ThirdCard).TheSuit = Trumps Then
            Return False
        End If
        ' The second card followed the lead and the third neither followed nor trumped.
        If Cards(SecondCard).TheSuit = Cards(FirstCard).TheSuit And Cards(ThirdCard).TheSuit <> Trumps Then Return True
        ' When no test returns, the function ends without a Return and yields False.
        If Cards(FirstCard).TheSuit = Cards(SecondCard).TheSuit And _
            Cards(ThirdCard).TheSuit = Cards(SecondCard).TheSuit Then
            If Cards(SecondCard).Value < Cards(ThirdCard).Value Then Return False
        End If
    End Function


End Module
