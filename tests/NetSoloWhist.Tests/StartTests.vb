Imports NetSoloWhist

''' <summary>
''' Each test that touches forms puts its body in Ui.Run, so it runs on the one STA worker thread
''' where the program's default form instances live.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TableLoadsWithTheDeckNamesAndUnits()
        Ui.Run(Sub()
                   ' A table left visible by an earlier test is disposed, so the My.Forms default
                   ' instance is built and loaded afresh.
                   If TheTable().Visible Then TheTable().Dispose()
                   ShowTable()
                   Dim T As Table = TheTable()
                   Assert.True(T.Visible)
                   Assert.False(Settings().Registered)
                   Assert.False(T.SpecialAfterRegistrationOfferToolStripMenuItem.Enabled)
                   ' Each of the 52 cards must start in the deck, carry an image and sit visible
                   ' on this table.
                   For i As Integer = 1 To 52
                       Assert.Equal(Players.TheDeck, Cards(i).Position)
                       Assert.NotNull(Cards(i).CardImage)
                       Assert.Same(T, TheCards(i).Parent)
                       Assert.True(TheCards(i).Visible)
                   Next
                   Assert.Equal(Settings().Wname, T.lblWname.Text)
                   Assert.Equal(Settings().Sname & ": " & Settings().PointsS, T.LblSUnits.Text)
                   Assert.Equal(Settings().Ename & ": " & Settings().PointsE, T.LblEUnits.Text)
                   Assert.Contains("press F2", T.LblInfo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CardIndicesRunTwoToAceInClubsDiamondsHeartsSpades()
        ' Indices run two to ace within each suit, clubs first: 13 is the ace of clubs, 14 the two
        ' of diamonds, and 35 is the ninth heart (35 − 26), the ten.
        NameCards()
        Assert.Equal("2C", Cards(1).CardName)
        Assert.Equal(Suits.Clubs, Cards(13).TheSuit)
        Assert.Equal(ValueForPlaying.Ace, Cards(13).Value)
        Assert.Equal(Suits.Diamonds, Cards(14).TheSuit)
        Assert.Equal(ValueForPlaying.Two, Cards(14).Value)
        Assert.Equal("10H", Cards(35).CardName)
        Assert.Equal(ValueForPlaying.King, Cards(51).Value)
        Assert.Equal(Suits.Spades, Cards(52).TheSuit)
        Assert.Equal("AS", Cards(52).CardName)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAnEmptyKeyAndTheStandInRefusesAnyKey()
        Ui.Run(Sub()
                   Using S As New Seat(), Dialog As New Register()
                       Dialog.Show()
                       ' This first press is made with the key box still empty.
                       Dialog.BtnRegister.PerformClick()
                       Dialog.TxtKey.Text = "ABCD-1234"
                       Dialog.BtnRegister.PerformClick()
                       ' Each press brought up one box, which the Seat's answerer closed and
                       ' recorded, giving two captions while the settings stay unregistered.
                       Assert.Equal({"Registration", "Registration"}, S.Captions)
                       Assert.False(Settings().Registered)
                   End Using
               End Sub)
    End Sub

End Class
