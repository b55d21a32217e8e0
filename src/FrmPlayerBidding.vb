''' <summary>
''' Lets South, the player at index 0 of the shared bid arrays, pass or make one of six ranked bids,
''' checked against what the players at indices 1 to 3 already hold. BtnMakeBid_Click turns down a
''' bid when one of those players holds an equal or higher bid and reports it through
''' MsgBidAlreadyMade. Otherwise it records South's bid, removes lower bids held by others and
''' updates the Table form. Abundance Open alone keeps this form open and shows BoxSuits, so
''' BtnSuitChosen_Click must follow to set trumps, close the form and set ActionCompleted.
''' </summary>
Public Class FrmPlayerBidding

    ''' <summary>
    ''' Tells South which earlier bid blocks the chosen one, naming West, North or East for indices
    ''' 1, 2 and 3.
    ''' </summary>
    Private Sub MsgBidAlreadyMade()

        ' The flags are tested lowest bid first (Solo, Misère, Abundance Open, Abundance Trumps,
        ' Misère Open, Abundance Declared), each for players 1 to 3. Only the first flag found set
        ' is reported. For example, if West holds Solo and North holds Misère, the message names
        ' West's Solo.
        If SoloBid(1) = True Then
            MessageBox.Show(My.Settings.Sname & " a Solo bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf SoloBid(2) = True Then
            MessageBox.Show(My.Settings.Sname & " a Solo bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub


        ElseIf SoloBid(3) = True Then
            MessageBox.Show(My.Settings.Sname & " a Solo bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf Misere(1) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub


        ElseIf Misere(2) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub


        ElseIf Misere(3) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub


        ElseIf AbundanceOpen(1) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Open bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf AbundanceOpen(2) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Open bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf AbundanceOpen(3) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Open bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        ElseIf AbundanceTrumps(1) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Trumps bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf AbundanceTrumps(2) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Trumps bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf AbundanceTrumps(3) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Trumps bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub


        ElseIf MisereOpen(1) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère Open bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        ElseIf MisereOpen(2) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère Open bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        ElseIf MisereOpen(3) = True Then
            MessageBox.Show(My.Settings.Sname & " a Misère Open bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        ElseIf AbundanceDeclared(1) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Declared bid has alread been made by " & My.Settings.Wname & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        ElseIf AbundanceDeclared(2) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Declared Open bid has alread been made by " & My.Settings.NName & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        ElseIf AbundanceDeclared(3) = True Then
            MessageBox.Show(My.Settings.Sname & " an Abundance Declared bid has alread been made by " & My.Settings.Ename & ".Please try again or Pass", "Higher Bid Made", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each option tests only the bids ranked equal to or above it, so a lower bid held by another
    ''' player never blocks South. Such lower bids are cleared through the Remove calls after
    ''' South's bid is recorded.
    ''' </summary>
    Private Sub BtnMakeBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMakeBid.Click


        ' A pass clears none of the bid flags; it only marks South as passed and returns to the
        ' Table.
        If RBPass.Checked = True Then
            Pass(0) = True
            ' The handler keeps running after Close, so the Table updates below still happen.
            Me.Close()

            Table.Show()
            Table.BringToFront()
            Table.LblSname.Text = " I Pass"
            ActionCompleted = True

        ElseIf RBSolo.Checked = True Then
            ' This is to deal with the case where a bid equal to or higher than Solo exists
            For i = 1 To 3
                ' Solo is the lowest bid, so every other bid kind held by players 1 to 3 blocks
                ' it, as does another Solo.
                If SoloBid(i) = True Or Misere(i) = True Or AbundanceOpen(i) = True Or AbundanceTrumps(i) = True Or MisereOpen(i) = True Or AbundanceDeclared(i) = True Then
                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next

            SoloBid(0) = True
            Pass(0) = False
            ' Bidder and BidMade(0) are set with the bid flag, so South is recorded as the bid
            ' holder whichever branch succeeds.
            Bidder = Players.South


            BidMade(0) = True
            Me.Close()
            Table.Show()
            Table.BringToFront()
            Table.LblInfo.Text = (My.Settings.Sname & " Bid Solo.")

            Table.LblSname.Text = (My.Settings.Sname & " Bid Made.")

            Table.LblDetailsBidWinner.Text = (My.Settings.Sname & " Bid Solo.")
            Table.LblDetailsBidWinner.BringToFront()
            ActionCompleted = True

        ElseIf RBMisere.Checked = True Then
            For i = 1 To 3
                ' Solo is left out of this test because Misère outranks it. For example, if
                ' SoloBid(1) is True and no Misère or higher is held, the loop passes, Misere(0)
                ' is set and RemoveSoloBid clears West's Solo.
                If Misere(i) = True Or AbundanceOpen(i) = True Or AbundanceTrumps(i) = True Or MisereOpen(i) = True Or AbundanceDeclared(i) = True Then
                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next

            Misere(0) = True
            Pass(0) = False
            Bidder = Players.South

            BidMade(0) = True
            ' Any Solo held by another player is cleared here, since South's Misère now stands
            ' above it.
            If SoloBid(1) = True Or SoloBid(2) = True Or SoloBid(3) = True Then RemoveSoloBid()
            Me.Close()
            Table.Show()
            Table.BringToFront()
            Table.LblSname.Text = " " & My.Settings.Sname & " Bid Made."
            Table.LblInfo.Text = " " & My.Settings.Sname & " bids Misère - no tricks, no trumps."
            Table.LblDetailsBidWinner.Text = (" " & My.Settings.Sname & " Bid Misère.")
            Table.LblDetailsBidWinner.BringToFront()
            ' Misère is played with no trumps, so the trump suit and the Table's trump image and
            ' label are reset here rather than asked for.
            Trumps = Suits.NoSuit
            Table.ImgTrumps.Image = My.Resources.NT

            Table.LblTrumps.Text = "No Trumps"
            ActionCompleted = True

        ElseIf RBAbunOpen.Checked = True Then
            For i = 1 To 3
                ' Abundance Open is blocked only by another Abundance Open or a higher bid; Solo
                ' and Misère held by others are cleared below instead.
                If AbundanceOpen(i) = True Or AbundanceTrumps(i) = True Or MisereOpen(i) = True Or AbundanceDeclared(i) = True Then
                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next

            AbundanceOpen(0) = True
            Pass(0) = False
            Bidder = Players.South

            BidMade(0) = True
            If SoloBid(1) = True Or SoloBid(2) = True Or SoloBid(3) = True Then RemoveSoloBid()
            If Misere(1) = True Or Misere(2) = True Or Misere(3) = True Then RemoveMisereBid()

            ' Unlike the other bids, this branch neither closes the form nor sets ActionCompleted.
            ' South must first pick a suit in BoxSuits, and BtnSuitChosen_Click finishes the step.
            Table.LblSname.Text = " " & My.Settings.Sname & " Bid Made."
            Table.LblInfo.Text = (" " & My.Settings.Sname & " bid Abundance Open.")
            BoxSuits.Visible = True
            BoxSuits.BringToFront()
            ' This replaces the LblInfo text set two lines above, so the prompt to choose trumps
            ' is what stays on the Table.
            Table.LblInfo.Text = " " & My.Settings.Sname & " please choose your trumps."
            Table.LblDetailsBidWinner.Text = " " & My.Settings.Sname & " Bid Abundance Open."
            Table.LblDetailsBidWinner.BringToFront()


        ElseIf RBAbunTrumps.Checked = True Then
            For i = 1 To 3
                ' Only Abundance Trumps, Misère Open and Abundance Declared outrank or equal this
                ' bid, so only those block it.
                If AbundanceTrumps(i) = True Or MisereOpen(i) = True Or AbundanceDeclared(i) = True Then
                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next

            AbundanceTrumps(0) = True
            Pass(0) = False
            Bidder = Players.South

            BidMade(0) = True
            ' The three lower bid kinds are cleared in rank order, each only when some other
            ' player holds one.
            If SoloBid(1) = True Or SoloBid(2) = True Or SoloBid(3) = True Then RemoveSoloBid()
            If Misere(1) = True Or Misere(2) = True Or Misere(3) = True Then RemoveMisereBid()
            If AbundanceOpen(1) = True Or AbundanceOpen(2) = True Or AbundanceOpen(3) = True Then RemoveAOBid()
            Me.Close()
            Table.Show()
            Table.BringToFront()
            Table.LblSname.Text = " " & My.Settings.Sname & " Bid Made."
            Table.LblInfo.Text = " " & My.Settings.Sname & " bids Abundance Trumps."
            Table.LblDetailsBidWinner.Text = " " & My.Settings.Sname & " Bid Abundance Trumps."

            Table.LblDetailsBidWinner.BringToFront()
            ActionCompleted = True

        ElseIf RBMisereOvert.Checked = True Then
            For i = 1 To 3
                ' Misère Open is beaten only by an equal bid or by Abundance Declared.
                If MisereOpen(i) = True Or AbundanceDeclared(i) = True Then
                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next

            MisereOpen(0) = True
            Pass(0) = False
            BidMade(0) = True
            Bidder = Players.South
            ' All four lower bid kinds are cleared before the Table is shown, so South's Misère
            ' Open is left as the only standing bid.
            If SoloBid(1) = True Or SoloBid(2) = True Or SoloBid(3) = True Then RemoveSoloBid()
            If Misere(1) = True Or Misere(2) = True Or Misere(3) = True Then RemoveMisereBid()
            If AbundanceOpen(1) = True Or AbundanceOpen(2) = True Or AbundanceOpen(3) = True Then RemoveAOBid()
            If AbundanceTrumps(1) = True Or AbundanceTrumps(2) = True Or AbundanceTrumps(3) = True Then RemoveATBid()
            Me.Close()
            Table.Show()
            Table.BringToFront()
            Table.LblSname.Text = " " & My.Settings.Sname & " Bid Made."
            Table.LblInfo.Text = (" " & My.Settings.Sname & " bids Misère Open - No tricks - face up.")

            Table.LblDetailsBidWinner.Text = " " & My.Settings.Sname & " Bid Misère Open"
            Table.LblDetailsBidWinner.BringToFront()
            ' Like Misère, Misère Open is played without trumps, so the trump display is reset to
            ' No Trumps.
            Trumps = Suits.NoSuit
            Table.ImgTrumps.Image = My.Resources.NT
            Table.LblTrumps.Text = "No Trumps"
            ActionCompleted = True

        ElseIf RBAbunDeclared.Checked = True Then
            For i = 1 To 3


                ' Abundance Declared is the highest bid, so only another Abundance Declared can
                ' block it.
                If AbundanceDeclared(i) = True Then

                    MsgBidAlreadyMade()
                    Exit Sub
                End If

            Next
            AbundanceDeclared(0) = True
            Bidder = Players.South
            Pass(0) = False

            BidMade(0) = True
            ' Every lower bid kind held by players 1 to 3 is cleared here, five Remove calls in
            ' rank order.
            If SoloBid(1) = True Or SoloBid(2) = True Or SoloBid(3) = True Then RemoveSoloBid()
            If Misere(1) = True Or Misere(2) = True Or Misere(3) = True Then RemoveMisereBid()
            If AbundanceOpen(1) = True Or AbundanceOpen(2) = True Or AbundanceOpen(3) = True Then RemoveAOBid()
            If AbundanceTrumps(1) = True Or AbundanceTrumps(2) = True Or AbundanceTrumps(3) = True Then RemoveATBid()
            If MisereOpen(1) = True Or MisereOpen(2) = True Or MisereOpen(3) = True Then RemoveMOBid()
            Me.Close()
            Table.Show()
            Table.BringToFront()
            Table.LblSname.Text = " " & My.Settings.Sname & " Bid Made."
            Table.LblInfo.Text = " " & My.Settings.Sname & " bids Abundance Declared."
            ' This bid also sets no trump suit, so the Table shows No Trumps.
            Trumps = Suits.NoSuit
            Table.ImgTrumps.Image = My.Resources.NT
            Table.LblTrumps.Text = "No Trumps"
            Table.LblDetailsBidWinner.Text = " " & My.Settings.Sname & " Abundance Declared."
            Table.LblDetailsBidWinner.BringToFront()
            ActionCompleted = True

        End If

    End Sub

    ''' <summary>
    ''' Runs after an Abundance Open bid, once South has picked a suit in BoxSuits. It completes the
    ''' step that BtnMakeBid_Click left open.
    ''' </summary>
    Private Sub BtnSuitChosen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSuitChosen.Click
        With Table

            ' If no suit button is checked, none of these branches runs. Trumps then keeps its
            ' previous value, and that value is still copied and the form still closes.
            If RBDiamonds.Checked = True Then
                Trumps = Suits.Diamonds

                .LblTrumps.Text = "Diamonds"
                .ImgTrumps.Image = My.Resources.diamond

            ElseIf RBClubs.Checked = True Then
                Trumps = Suits.Clubs

                .LblTrumps.Text = "Clubs"
                .ImgTrumps.Image = My.Resources.tref
            ElseIf RBHearts.Checked = True Then
                Trumps = Suits.Hearts
                .LblTrumps.Text = "Hearts"
                .ImgTrumps.Image = My.Resources.heart
            ElseIf RBSpades.Checked = True Then
                Trumps = Suits.Spades
                .LblTrumps.Text = "Spades"
                .ImgTrumps.Image = My.Resources.spade
            End If
            ' TempTrumps receives the same suit as Trumps, so both agree after South's choice.
            TempTrumps = Trumps
            ' BoxSuits is hidden before closing, so it is not still showing if the form is opened
            ' again.
            BoxSuits.Visible = False
            Me.Close()

            Table.BringToFront()
            ' Update makes the Table repaint at once, so the new trump label and image appear
            ' without waiting for later paint messages.
            Table.Update()
            ' ActionCompleted is set only here for Abundance Open, once both the bid and the trump
            ' suit are settled.
            ActionCompleted = True
        End With
    End Sub


End Class
