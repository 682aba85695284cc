''' <summary>
''' Holds the parlays waiting to be printed and, for each one, the legs parsed out of its
''' description. PrinterParlayClass keeps its own PrinterParlayItem objects in a 1-based Collection.
''' Callers index, remove and total bet sizes through it, while TicketPrint lowers each item's
''' BetSize as tickets print and removes items that are used up. PrinterParlayItem splits its
''' description on dashes into trimmed leg strings, each a game number followed by a play code, and
''' keys each leg by its own text for lookup.
''' </summary>
Public Class PrinterParlayClass
    Private colParlays As New Collection

    Default Public ReadOnly Property Parlays(ByVal Index As Integer) As PrinterParlayItem
        Get
            ' Index is 1-based, as in any VB Collection, so 0 or a value past Count throws.
            Return colParlays.Item(Index)
        End Get
    End Property
    Public Sub Add(ByVal ParlayDescription As String, ByVal Payout As Single, ByVal BetSize As Integer)
        Dim newParlay As New PrinterParlayItem(ParlayDescription)
        newParlay.Payout = Payout
        newParlay.BetSize = BetSize
        colParlays.Add(newParlay)
    End Sub
    ''' <summary>
    ''' Builds a new item from the given one's description, payout and bet size, so BetSize changes
    ''' made while printing do not reach the caller's object.
    ''' </summary>
    Public Sub Add(ByVal ParlayItem As PrinterParlayItem)
        Dim newParlay As New PrinterParlayItem(ParlayItem.Description)
        newParlay.Payout = ParlayItem.Payout
        newParlay.BetSize = ParlayItem.BetSize
        colParlays.Add(newParlay)
    End Sub
    Public ReadOnly Property Count() As Integer
        Get
            Return colParlays.Count
        End Get
    End Property
    ''' <summary>
    ''' Removing shifts every later parlay down one index. PrintParlays relies on this by leaving
    ''' its index unchanged after a removal.
    ''' </summary>
    Public Sub Remove(ByVal Index As Integer)
        colParlays.Remove(Index)
    End Sub
    ''' <summary>
    ''' Sums the remaining BetSize of every parlay. TicketPrint reports this as the cash still to
    ''' print after each ticket.
    ''' </summary>
    Public ReadOnly Property TotalWagered() As Integer
        Get
            Dim Total As Integer = 0
            For Each p As PrinterParlayItem In colParlays
                Total += p.BetSize
            Next
            Return Total
        End Get
    End Property
    ''' <summary>
    ''' When set, PrintParlays also prints a parlay whose printable bet comes out as 0, leaving the
    ''' bet-size box unmarked.
    ''' </summary>
    Private bLeaveBetSizeBlank As Boolean
    Public Property LeaveBetSizeBlank() As Boolean
        Get
            Return bLeaveBetSizeBlank
        End Get
        Set(ByVal value As Boolean)
            bLeaveBetSizeBlank = value
        End Set
    End Property
End Class
Public Class PrinterParlayItem
    Private vDescription As String
    Private vWinProb As Single
    Private vWinExpect As Single
    Private vPayout As Single
    Private iBetSize As Integer
    Private colParlayItems As New Collection

    Public Sub New(ByVal ParlayDescription As String)
        vDescription = ParlayDescription
        ' Each dash-separated leg is stored trimmed with itself as key, so two identical legs in
        ' one description make Collection.Add throw.
        Dim Items() As String = MyRoutines.Split(ParlayDescription, "-", -1)
        For x As Integer = 0 To Items.Length - 1
            colParlayItems.Add(Items(x).Trim, Items(x).Trim)
        Next
    End Sub
    Public ReadOnly Property Description() As String
        Get
            Return vDescription
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal Index As Integer) As String
        Get
            Return colParlayItems.Item(Index)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return colParlayItems.Count
        End Get
    End Property
    Public Property Payout() As Single
        Get
            Return vPayout
        End Get
        Set(ByVal value As Single)
            vPayout = value
        End Set
    End Property
    Public Property BetSize() As Integer
        Get
            Return iBetSize
        End Get
        Set(ByVal value As Integer)
            iBetSize = value
        End Set
    End Property
    Public ReadOnly Property ContainsParlayItem(ByVal ParlayItemName As String) As Boolean
        Get
            ' Looks the name up by key after trimming it, matching the trimmed leg texts stored by
            ' the constructor.
            Return colParlayItems.Contains(UCase(Trim(ParlayItemName)))
        End Get
    End Property
    Public ReadOnly Property ContainsGameNumber(ByVal ParlayItemNumber As Integer) As Boolean
        Get
            For x As Integer = 1 To colParlayItems.Count
                ' Val reads only the leading digits of a leg, so "12V" matches game number 12.
                If Val(colParlayItems.Item(x)) = ParlayItemNumber Then Return True
            Next
            Return False
        End Get
    End Property
End Class
