''' <summary>
''' The rules of Solo Whist as this table plays them.
''' </summary>
Public Class Help

    ''' <summary>
    ''' Fills the rules box when the form loads, so the text is written once for each form that is
    ''' opened.
    ''' </summary>
    Private Sub Help_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' String.Join puts a blank line between the sections, and single line breaks inside the
        ' bidding section put each bid on its own line under that section's heading.
        TxtRules.Text = String.Join(vbCrLf & vbCrLf, {
            "SOLO WHIST. You play South against three computer players, West, North and East.",
            "THE DEAL. Press F2 or choose Play > New Game. The deal passes clockwise each hand. The cards are dealt clockwise from the player after the dealer in rounds of 3 and 4 cards, 13 cards each. If all four players pass, the cards are dealt again as a goulash, in rounds of 3, 5 and 5 cards.",
            "TRUMPS follow the dealer: South deals Hearts, West Diamonds, North Clubs and East Spades.",
            "BIDDING. Each player bids once, clockwise from the player after the dealer. A bid must beat every bid already made. The bids, lowest first:" & vbCrLf &
            "Solo: 5 tricks in trumps, 1 unit." & vbCrLf &
            "Misère: no tricks, no trumps, 2 units." & vbCrLf &
            "Abundance Open: 9 tricks, the bidder chooses trumps, 3 units." & vbCrLf &
            "Abundance Trumps: 9 tricks in the dealer's trumps, 3 units." & vbCrLf &
            "Misère Open: no tricks, no trumps, 4 units." & vbCrLf &
            "Abundance Declared: all 13 tricks, no trumps, the bidder leads, 6 units.",
            "PLAY. The player after the dealer leads the first trick. Click a card to play it. You must follow the suit led if you can; otherwise play any card. The highest trump wins the trick, else the highest card of the suit led. The winner leads the next trick. Press Carry On after each trick.",
            "UNITS. When the contract is made, each of the other three players pays the bidder its units; when it fails, the bidder pays each of them. Units are kept from one session to the next; Re-Set Statistics sets them all to 0."})
        ' An empty selection at the start keeps the whole text from showing highlighted when the
        ' box takes focus, and leaves the view at the top.
        TxtRules.Select(0, 0)
    End Sub

End Class
