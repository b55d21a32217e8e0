Imports NetSoloWhist

''' <summary>
''' Drives the table's menu items through the form and checks what each leaves in the labels, the
''' open forms and the saved settings.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub ANewNameIsSavedAndShownWithItsUnits()
        Ui.Run(Sub()
                   ShowTable()
                   Dim T As Table = TheTable()
                   Using S As New Seat With {.Typed = "Alice"}
                       ' The three labels checked next are the ones PrintUnits fills, so a new
                       ' name shows on the table, in the units box and on the bidding form.
                       T.EnterWestNameToolStripMenuItem.PerformClick()
                   End Using
                   Assert.Equal("Alice", T.lblWname.Text)
                   Assert.Equal("Alice: " & Settings().PointsW, T.LblWUnits.Text)
                   Assert.Equal("Alice", Bidding().LblWestBid.Text)
                   ' Reload reads the settings back from storage, so the next check proves the
                   ' name was saved and not only held in memory.
                   Settings().Reload()
                   Assert.Equal("Alice", Settings().Wname)
                   ' Setting the name back to West and saving it keeps the new name from carrying
                   ' into later tests.
                   Settings().Wname = "West"
                   Settings().Save()
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetStatisticsAsksAndOnlyYesSetsTheUnitsToZero()
        Ui.Run(Sub()
                   ShowTable()
                   Dim T As Table = TheTable()
                   ' Nonzero units are saved first so that a reset to zero can be seen after
                   ' Reload.
                   Settings().PointsS = 4
                   Settings().PointsE = -4
                   Settings().Save()
                   Using S As New Seat With {.Answer = "No"}
                       T.StatisticsToolStripMenuItem.PerformClick()
                   End Using
                   Assert.Equal(4, Settings().PointsS)
                   Using S As New Seat With {.Answer = "Yes"}
                       T.StatisticsToolStripMenuItem.PerformClick()
                   End Using
                   Settings().Reload()
                   Assert.Equal({0, 0, 0, 0}, {Settings().PointsS, Settings().PointsW, Settings().PointsN, Settings().PointsE})
                   Assert.Equal(Settings().Sname & ":0", T.LblSUnits.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingOrExitAsksAndNoKeepsTheTableOpen()
        Ui.Run(Sub()
                   ShowTable()
                   Using S As New Seat With {.Answer = "No"}
                       TheTable().Close()
                       TheTable().ExitToolStripMenuItem1.PerformClick()
                       ' The two captions show that closing the form and choosing Exit each asked
                       ' once before the No answer kept the table open.
                       Assert.Equal({"Confirm closure", "Confirm closure"}, S.Captions)
                   End Using
                   Assert.True(TheTable().Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpAndAboutOpenFromTheMenu()
        Ui.Run(Sub()
                   ShowTable()
                   TheTable().HelpToolStripMenuItem.PerformClick()
                   ' Single fails unless exactly one Help form is open.
                   Dim Rules As Help = Application.OpenForms.OfType(Of Help)().Single()
                   Assert.NotEqual("", Rules.TxtRules.Text)
                   Rules.Close()
                   TheTable().AboutToolStripMenuItem1.PerformClick()
                   Dim About As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1)().Single()
                   ' The expected version is taken from the assembly that holds Table.
                   Assert.Contains(GetType(Table).Assembly.GetName().Version.ToString(), About.LabelVersion.Text)
                   About.OKButton.PerformClick()
                   Assert.False(About.Visible)
               End Sub)
    End Sub

End Class
