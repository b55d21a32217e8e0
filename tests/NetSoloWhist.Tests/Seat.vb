Imports System.Reflection
Imports NetSoloWhist

''' <summary>
''' Runs every test body on one thread, so the program's default form instances are shared as in
''' the program itself.
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim T As New Threading.Thread(Sub()
                                          For Each Item As Action In Work.GetConsumingEnumerable()
                                              Item()
                                          Next
                                      End Sub)
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.IsBackground = True
        T.Start()
        Return T
    End Function

    Public Sub Run(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New Threading.ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     End Try
                     Done.Set()
                 End Sub)
        If Not Done.Wait(TimeSpan.FromMinutes(5)) Then Throw New TimeoutException("The table did not finish.")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Public Function TheTable() As Table
        Return NetSoloWhist.My.MyProject.Forms.Table
    End Function

    Public Function Settings() As NetSoloWhist.My.MySettings
        Return NetSoloWhist.My.MySettings.Default
    End Function

    Public Function Bidding() As FrmPlayerBidding
        Return NetSoloWhist.My.MyProject.Forms.FrmPlayerBidding
    End Function

    ''' <summary>Shows the table as the program starts it, going on unregistered.</summary>
    Public Sub ShowTable()
        If Not TheTable().Visible Then
            Using New Seat()
                TheTable().Show()
            End Using
        End If
    End Sub

    ''' <summary>Raises a control's own event, as a click or a key on it does.</summary>
    Public Sub Raise(ByVal Target As Control, ByVal EventMethod As String, ByVal Args As EventArgs)
        GetType(Control).GetMethod(EventMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    Public Sub ClickCard(ByVal Index As Integer)
        Raise(TheCards(Index), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Clears every bid and puts the named cards in the seat's hand, the rest in the deck.</summary>
    Public Sub LayOut(ByVal Who As Players, ParamArray Indices() As Integer)
        For x As Integer = 0 To 3
            SoloBid(x) = False : Misere(x) = False : AbundanceOpen(x) = False : AbundanceTrumps(x) = False
            MisereOpen(x) = False : AbundanceDeclared(x) = False : Pass(x) = False : BidMade(x) = False
        Next
        For i As Integer = 1 To 52
            Cards(i).Position = If(Indices.Contains(i), Who, Players.TheDeck)
        Next
    End Sub

End Module

''' <summary>
''' Stands in for the player at the dialogs: a timer that goes on unregistered, bids, plays a card
''' of South's hand that follows suit, presses Carry On and answers message and input boxes.
''' </summary>
Friend Class Seat
    Implements IDisposable

    ' Message and input boxes get a timer of their own, since a timer does not tick again while its
    ' own handler waits in a dialog.
    Private WithEvents Clock As New Timer With {.Interval = 30}
    Private WithEvents Answerer As New Timer With {.Interval = 30}
    Private Busy As Boolean
    Private BidTried As Boolean
    Private ReadOnly Answered As New List(Of Form)
    Public Bid As String = "RBPass"
    Public Answer As String = "OK"
    Public Typed As String = ""
    Public ReadOnly Captions As New List(Of String)
    Public OnBidding As Action

    Public Sub New()
        Clock.Start()
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If F.Visible AndAlso Not Answered.Contains(F) AndAlso Not (TypeOf F Is Table OrElse TypeOf F Is FrmPlayerBidding OrElse TypeOf F Is Register OrElse TypeOf F Is Help OrElse TypeOf F Is AboutBox1) Then
                Answered.Add(F)
                Captions.Add(F.Text)
                For Each Box As TextBox In AllControls(F).OfType(Of TextBox)()
                    Box.Text = Typed
                Next
                AllControls(F).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Answer).PerformClick()
            End If
        Next
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        If Busy Then Return
        Busy = True
        Try
            Dim Reg As Register = Application.OpenForms.OfType(Of Register)().FirstOrDefault(Function(r) r.Visible)
            If Reg IsNot Nothing Then Reg.BtnUnregistered.PerformClick()
            If Bidding().Visible Then
                If Not BidTried Then
                    BidTried = True
                    If OnBidding IsNot Nothing Then OnBidding()
                    CType(Bidding().Controls.Find(Bid, True)(0), RadioButton).Checked = True
                Else
                    Bidding().RBPass.Checked = True
                End If
                Bidding().BtnMakeBid.PerformClick()
            Else
                BidTried = False
            End If
            If PlayersTurn AndAlso SouthSlot() = -1 Then ClickCard(CardToPlay())
            If TheTable().CmdNextTrick.Visible Then TheTable().CmdNextTrick.PerformClick()
        Finally
            Busy = False
        End Try
    End Sub

    Private Shared Function SouthSlot() As Short
        Return Choose(PlayerToStart + 1, FirstCard, FourthCard, ThirdCard, SecondCard)
    End Function

    Private Shared Function CardToPlay() As Integer
        Dim Hand = Enumerable.Range(1, 52).Where(Function(i) Cards(i).Position = Players.South).ToList()
        If PlayerToStart <> Players.South Then
            Dim Follow = Hand.Where(Function(i) Cards(i).TheSuit = Cards(FirstCard).TheSuit).ToList()
            If Follow.Count > 0 Then Return Follow(0)
        End If
        Return Hand(0)
    End Function

    Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
        Answerer.Dispose()
    End Sub

End Class
