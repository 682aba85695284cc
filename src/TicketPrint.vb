' Turns the queued parlays into sets of rectangles marking where each ticket must be filled in on
' pre-printed slips. TicketPrint.PrintParlays repeatedly picks a parlay and rounds its remaining
' bet to a value the slip offers through PrintableBetSize. It then gets the marks from
' PrintThisTicket and lowers the parlay's BetSize until it is used up, stopping at the
' ticket-count or cash lot limits. TicketPrintPositions is rebuilt on each call from the province,
' lottery type and the caller's adjustments, and converts bet sizes, parlay sizes, game digits and
' play types into rectangles.
Imports System.Drawing.Printing
Public Class TicketPrint
    Private ParlayForm As ProlineClass
    Private Parlays As PrinterParlayClass
    Private Printer As PrintDocument
    ''' <summary>
    ''' Running totals across every PrintParlays call on this object; unlike the lot counters, they
    ''' are not reset at the start of a call.
    ''' </summary>
    Public TicketsPrinted As Integer
    Public WagersPrinted As Integer
    ''' <summary>
    ''' Tickets and cash units printed in the current PrintParlays call. They are reset at its start
    ''' and compared against LotSize and CashLotSize.
    ''' </summary>
    Private LotPrinted As Integer
    Private CashLotPrinted As Integer
    Private vProvince As String
    Private vLotteryType As String
    Private iProgramNumber As Integer
    Private BlockNumber As Integer
    Public PrintColumn As Integer
    Private iLotSize As Integer
    Private iCashLotSize As Integer
    ''' <summary>
    ''' Upper limit on Payout times bet for one ticket, used by PrintableBetSize to split large bets
    ''' across tickets.
    ''' </summary>
    Public MaxTicketPayout As Integer = 990
    Public RandomPrintOrder As Boolean
    ''' <summary>
    ''' On Ontario Proline slips, shifts the legs of parlays with fewer than six legs one column to
    ''' the right.
    ''' </summary>
    Public SkipFirstLine As Boolean
    ''' <summary>
    ''' Passed to TicketPrintPositions, which applies both adjustments to every rectangle it
    ''' returns.
    ''' </summary>
    Public HorizontalAdjust As Single
    Public VerticalAdjust As Single
    ''' <summary>
    ''' Rebuilt at the start of each PrintParlays call, so changed adjustments take effect on the
    ''' next call.
    ''' </summary>
    Private ProlinePrint As TicketPrintPositions

    Public Sub New(ByRef sender As ProlineClass, ByRef ParlayPrinterClass As PrinterParlayClass)
        ParlayForm = sender
        Parlays = ParlayPrinterClass
        vProvince = sender.Province
        vLotteryType = sender.LotteryType
    End Sub
    Public Property LotSize() As Integer
        Get
            Return iLotSize
        End Get
        Set(ByVal value As Integer)
            ' Zero or a negative value means no practical limit, stored as 999999. Both lot sizes
            ' start at 0, and with 0 PrintParlays prints nothing, so both must be set first.
            If value > 0 Then iLotSize = value Else iLotSize = 999999
        End Set
    End Property
    Public Property CashLotSize() As Integer
        Get
            Return iCashLotSize
        End Get
        Set(ByVal value As Integer)
            If value > 0 Then iCashLotSize = value Else iCashLotSize = 999999
        End Set
    End Property
    Public Event PrintStatusUpdate(ByVal LotPrinted As Integer, ByVal LotCashPrinted As Integer, ByVal TotalPrinted As Integer, ByVal TotalCashPrinted As Integer, ByVal LeftToPrint As Integer, ByVal CashLeftToPrint As Integer)
    Public Function PrintParlays() As Object()
        ' Static, so in sequential order the next call resumes at the index where the previous
        ' call stopped.
        Static l As Integer
        ProlinePrint = New TicketPrintPositions(vProvince, vLotteryType, HorizontalAdjust, VerticalAdjust)
        BlockNumber = 0
        Dim Alignment As RectangleF()
        Dim TicketListArray As New ArrayList
        LotPrinted = 0
        CashLotPrinted = 0
        Dim SkipCount As Integer = 0
        ' The loop needs at least two cash units of room, since 2 is the smallest nonzero bet
        ' PrintableBetSize returns.
        Do While Parlays.Count > 0 And LotPrinted < LotSize And CashLotPrinted + 1 < CashLotSize
            ' Rnd is in [0,1), so this picks an index from 1 to Count.
            If RandomPrintOrder Then l = Int(Parlays.Count * Rnd() + 1)
            ' Wraps to the first parlay after stepping past the last one, or after a removal has
            ' shrunk the list.
            If l < 1 Or l > Parlays.Count Then l = 1
            Dim BetSize As Integer = PrintableBetSize(Parlays.Parlays(l))
            ' A ticket that would leave exactly one cash unit in the lot, which no bet can fill,
            ' is skipped for the next parlay. SkipCount stops skipping after Count skips in a row,
            ' so the loop cannot cycle endlessly.
            If CashLotPrinted + BetSize = CashLotSize - 1 And SkipCount < Parlays.Count Then
                SkipCount += 1
                l += 1
            Else
                ' A bet of 0 prints only when LeaveBetSizeBlank is set. The ticket counts toward
                ' the lot but adds no wager, and BetSize is left as it was.
                If BetSize = 0 And Parlays.LeaveBetSizeBlank Then
                    Alignment = PrintThisTicket(Parlays.Parlays(l), BetSize)
                    TicketListArray.Add(Alignment)
                    Parlays.Parlays(l).BetSize -= BetSize
                    TicketsPrinted += 1
                    LotPrinted += 1
                End If
                ' PrintableBetSize never returns 1, so this branch covers every real bet.
                If BetSize > 1 Then
                    Alignment = PrintThisTicket(Parlays.Parlays(l), BetSize)
                    TicketListArray.Add(Alignment)
                    Parlays.Parlays(l).BetSize -= BetSize
                    TicketsPrinted += 1
                    WagersPrinted += BetSize
                    LotPrinted += 1
                    CashLotPrinted += BetSize
                End If
                ' A balance of 1 or less cannot be printed and is dropped. After a removal, l
                ' already points at the next parlay; otherwise l steps forward.
                If Parlays.Parlays(l).BetSize <= 1 Then
                    Parlays.Remove(l)
                Else
                    l += 1
                End If
                SkipCount = 0
                ' Reports progress after each pass that prints or drops a parlay, with the
                ' remaining parlay count and their unprinted total.
                RaiseEvent PrintStatusUpdate(LotPrinted, CashLotPrinted, TicketsPrinted, WagersPrinted, Parlays.Count, Parlays.TotalWagered)
            End If
        Loop
        ' One RectangleF array per ticket, in print order.
        Return TicketListArray.ToArray
    End Function
    Private Function PrintThisParlay(ByRef Parlay As PrinterParlayItem) As RectangleF()
        'CODE TO PRINT 1 PARLAY
        Dim Bet As Integer = PrintableBetSize(Parlay)
        ' Same bet rounding as PrintParlays, but without its skipping, counting or BetSize
        ' reduction.
        Return PrintThisTicket(Parlay, Bet)
    End Function
    Private Function PrintThisTicket(ByRef Parlay As PrinterParlayItem, ByVal Bet As Integer) As RectangleF()
        Dim TicketAlignment As New List(Of RectangleF)
        ' A Bet of 0 leaves the bet-size box unmarked, which is how LeaveBetSizeBlank tickets are
        ' produced.
        If Bet > 0 Then TicketAlignment.Add(ProlinePrint.GetBetSizePosition(Bet, BlockNumber))
        If vProvince = "Ontario" AndAlso vLotteryType = "PointSpread" Then
            ' Only Ontario PointSpread slips get a parlay-size mark here.
            TicketAlignment.Add(ProlinePrint.GetParlaySizePosition(Parlay.Count))
        End If
        For x As Integer = 1 To Parlay.Count
            Dim ProgramNumber As Integer = Val(Parlay.Item(x))
            ' Val takes the leg's leading number and the rest is its play type, so "12V+" gives 12
            ' and "V+".
            Dim PlayType = Mid(Parlay.Item(x), CStr(ProgramNumber).Length + 1)
            If vProvince = "Ontario" AndAlso vLotteryType = "Proline" Then
                Dim xs As Integer = x
                ' xs is the column on the slip: it moves one right when SkipFirstLine is set and
                ' the parlay has fewer than six legs.
                If SkipFirstLine AndAlso Parlay.Count < 6 Then xs += 1
                For z = 1 To 2
                    ' z = 1 is the tens digit and z = 2 the units digit; a zero digit comes back
                    ' empty and is not marked.
                    Dim p = ProlinePrint.GetGameNumberPosition(ProgramNumber, z, xs)
                    If Not p.IsEmpty Then TicketAlignment.Add(p)
                Next
                TicketAlignment.Add(ProlinePrint.GetPlayTypePosition(PlayType, xs))
            Else
                ' For all other slips, each leg gets one mark placed from its game number and play
                ' type.
                TicketAlignment.Add(ProlinePrint.GetPlayPosition(ProgramNumber, PlayType, BlockNumber))
            End If
        Next
        Return TicketAlignment.ToArray
    End Function
    Private Function PrintableBetSize(ByRef Parlay As PrinterParlayItem) As Integer
        Dim iBet As Integer = Parlay.BetSize
        ' A bet above 3 whose payout would exceed MaxTicketPayout is cut to the most the limit
        ' allows, unless the payout alone is over half the limit. With Payout 20, BetSize 100 and
        ' the default 990, 2000 > 990, so iBet = Int(49.5) = 49, which is rounded below to 40,
        ' leaving 60 for later tickets.
        If iBet > 3 AndAlso Parlay.Payout * iBet > MaxTicketPayout AndAlso Parlay.Payout <= MaxTicketPayout / 2 Then
            iBet = Int(MaxTicketPayout / Parlay.Payout)
        End If
        ' Never bets more than the cash lot has left.
        If iBet > CashLotSize - CashLotPrinted Then iBet = CashLotSize - CashLotPrinted
        iBet = PrintableBetSize(iBet)
        ' Leaving exactly one unit of the cash lot would strand it, so the bet drops by one and is
        ' rounded again. With CashLotSize 10 and nothing printed, 9 becomes 8.
        If CashLotSize - (CashLotPrinted + iBet) = 1 Then iBet = PrintableBetSize(iBet - 1)
        ' In the same way, a parlay is not left with a balance of 1. BetSize 11 rounds to 10,
        ' which would leave 1, so 9 is printed and 2 remain.
        If Parlay.BetSize - iBet = 1 Then iBet = PrintableBetSize(iBet - 1)
        Return iBet
    End Function
    Private Function PrintableBetSize(ByVal Bet As Integer) As Integer
        ' Rounds to a bet the slip offers: 0, 2 to 10, 20, 25, 30, 40, 50 or 100, the values
        ' GetBetSizePosition places. Cases are tested in order, so 37 gives 30, 15 gives 10, 1
        ' rises to 2, and anything from 100 up gives 100.
        Select Case Bet
            Case >= 100
                Return 100
            Case >= 50
                Return 50
            Case > 29
                Return Int(Bet / 10) * 10
            Case <= 0
                Return 0
            Case < 2
                Return 2
            Case 2 To 10, 20, 25
                Return Bet
            Case > 25
                Return 25
            Case > 20
                Return 20
            Case > 10
                Return 10
            Case Else
                Return 2
        End Select
    End Function
End Class
''' <summary>
''' Holds the base coordinates of a slip's boxes and turns ticket content into rectangles, each
''' shifted by the stored adjustments.
''' </summary>
Friend Class TicketPrintPositions
    Private Province As String
    Private sHorizAdjust As Single
    Private sVerticalAdjust As Single

    Public Sub New(ByVal Province As String, ByVal LotteryType As String, ByVal HorizontalAdjust As Single, ByVal VerticalAdjust As Single)
        Me.Province = Province
        ' Proline fills the bet size, game number and play type coordinates; any other lottery
        ' type fills the parlay size, bet size and play position coordinates, and the other set's
        ' fields stay 0.
        Call SetOntarioCoordinates(LotteryType)
        sHorizAdjust = HorizontalAdjust
        sVerticalAdjust = VerticalAdjust
    End Sub
    Private Sub SetOntarioCoordinates(ByVal LotteryType As String)
        If LotteryType = "Proline" Then
            BetSize_YCoord = 34.1
            BetSize_XCoord = 11.24
            BetSize_RowOffset = 5

            PlayItem_XCoord_BlockOffset = 15

            GameNumber_XCoord = 6.27
            GameNumber_YCoord = 149.7
            GameNumber2nd_XCoord = GameNumber_XCoord + 5
            GameNumber_ColOffset = 5

            PlayType_XCoord = GameNumber2nd_XCoord
            PlayType_YCoord = 98.2
        Else
            ParlaySize_YCoord = 156.75
            ParlaySize_XCoord = 26.56
            ParlaySize_RowOffset = 5

            BetSize_YCoord = 30.1
            BetSize_XCoord = 16.67
            BetSize_RowOffset = 5

            PlayPosition_YCoord = 143.4
            PlayPosition_XCoord = 26.48
            PlayPosition_ColOffset = 13
            PlayPosition_RowOffset = 5
        End If
    End Sub

    Private ParlaySize_XCoord As Single
    Private ParlaySize_YCoord As Single
    Private ParlaySize_RowOffset As Single

    Private BetSize_XCoord As Single
    Private BetSize_YCoord As Single
    Private BetSize_RowOffset As Single
    Private BetSize_ColOffset As Single

    Private PlayPosition_XCoord As Single
    Private PlayPosition_YCoord As Single
    Private PlayPosition_RowOffset As Single
    Private PlayPosition_ColOffset As Single

    Private PlayItem_XCoord_BlockOffset As Single

    Private GameNumber_XCoord As Single
    Private GameNumber2nd_XCoord As Single
    Private GameNumber_YCoord As Single
    Private GameNumber_ColOffset As Single

    Private PlayType_XCoord As Single
    Private PlayType_YCoord As Single

    'ONT LOCATIONS****************************************


    Public Function GetProgramNumberPosition(ByVal ProgramNumber As Integer) As RectangleF
        Dim Position As RectangleF
        Dim RowNum As Integer
        ' Program numbers 1 to 6 and 7 to 12 share the same six positions, each moving 6.4 left
        ' from 33.5; for example, 8 gives row 1 and X = 27.1.
        If ProgramNumber < 7 Then
            RowNum = ProgramNumber - 1
        Else
            RowNum = ProgramNumber - 7
        End If
        Dim XCoord As Single = 33.5 + (RowNum * -6.4)
        Dim YCoord As Single = 186.0
        ' Unlike most methods here, this applies the vertical adjustment to X and the horizontal
        ' one to Y.
        XCoord -= sVerticalAdjust
        YCoord -= sHorizAdjust
        Position = New RectangleF(XCoord, YCoord, 2.8, 1.5)
        Return Position
    End Function
    Public Function GetBetSizePosition(ByVal BetSize As Integer, Optional ByVal BlockNumber As Integer = 0) As RectangleF
        Dim YCoordRowOffsetNumber As Integer
        ' Bet sizes map to consecutive slots: 2 to 10 are slots 0 to 8, 20 is 9, and 25, 30, 40
        ' and 50 give Int(Bet/10)+8, which is 10 to 13; 100 is 14. Any other value stays in slot
        ' 0. On a Proline slip, 25 gives X = 11.24 + 10 × 5 = 61.24 before adjustment.
        Select Case BetSize
            Case 2 To 10
                YCoordRowOffsetNumber = BetSize - 2
            Case 20
                YCoordRowOffsetNumber = 9
            Case 25, 30, 40, 50
                YCoordRowOffsetNumber = Int(BetSize / 10) + 8
            Case 100
                YCoordRowOffsetNumber = 14
        End Select
        Dim Position As RectangleF
        Dim XCoord As Single = BetSize_XCoord + (YCoordRowOffsetNumber * BetSize_RowOffset)
        Dim YCoord As Single = BetSize_YCoord
        XCoord += sHorizAdjust
        YCoord -= sVerticalAdjust
        Position = New RectangleF(XCoord, YCoord, 2.8, 1)
        Return Position
    End Function
    Public Function GetGameNumberPosition(ByVal GameNumber As Integer, ByVal DigitNumber As Integer, ByVal ParlayCountItem As Integer) As RectangleF
        Dim XCoord As Single
        Dim YCoord As Single
        Dim iColNumber As Integer = Int(GameNumber / 10)
        ' DigitNumber 1 takes the tens digit and 2 the units digit; a zero digit has no box and
        ' returns an empty RectangleF, which PrintThisTicket checks with IsEmpty.
        If DigitNumber = 2 Then iColNumber = GameNumber - (iColNumber * 10)
        If iColNumber = 0 Then Return Nothing
        If DigitNumber = 1 Then
            XCoord = GameNumber_XCoord + ((ParlayCountItem - 1) * PlayItem_XCoord_BlockOffset)
        Else
            XCoord = GameNumber2nd_XCoord + ((ParlayCountItem - 1) * PlayItem_XCoord_BlockOffset)
        End If
        ' Each leg is a block 15 further right, and each digit value sits 5 lower than the one
        ' before. For game 37 in leg 2, the tens digit 3 is at X 21.27, Y 139.7 and the units
        ' digit 7 at X 26.27, Y 119.7, before adjustment.
        YCoord = GameNumber_YCoord - ((iColNumber - 1) * GameNumber_ColOffset)

        XCoord += sHorizAdjust
        YCoord -= sVerticalAdjust
        Dim GameNumberPosition As New RectangleF(XCoord, YCoord, 3, 1.5)
        Return GameNumberPosition
    End Function
    Public Function GetPlayTypePosition(ByVal PlayType As String, ByVal ParlayCountItem As Integer) As RectangleF
        Dim XCoord As Single = PlayType_XCoord + ((ParlayCountItem - 1) * PlayItem_XCoord_BlockOffset)
        Dim YCoord As Single
        ' Play types sit at fixed steps below PlayType_YCoord, with a wider gap before O and U. An
        ' unlisted code leaves Y at 0 before adjustment.
        Select Case Trim(PlayType)
            Case "V+"
                YCoord = PlayType_YCoord
            Case "V"
                YCoord = PlayType_YCoord - 6
            Case "T"
                YCoord = PlayType_YCoord - 12
            Case "H"
                YCoord = PlayType_YCoord - 18
            Case "H+"
                YCoord = PlayType_YCoord - 24
            Case "O"
                YCoord = PlayType_YCoord - 36.2
            Case "U"
                YCoord = PlayType_YCoord - 42.2
        End Select
        XCoord += sHorizAdjust
        YCoord -= sVerticalAdjust
        Dim PlayTypePosition As New RectangleF(XCoord, YCoord, 2.8, 1)
        Return PlayTypePosition
    End Function
    Public Function GetParlaySizePosition(ByVal ParlaySize As Integer) As RectangleF
        ' Size 2 is the first box, and each extra leg moves 5 right: 4 legs give 26.56 + 10 =
        ' 36.56 before adjustment.
        Dim RowO As Integer = ParlaySize - 2
        Dim XCoord As Single = ParlaySize_XCoord + (RowO * ParlaySize_RowOffset) + sHorizAdjust
        Dim YCoord As Single = ParlaySize_YCoord - sVerticalAdjust
        Dim Position As New RectangleF(XCoord, YCoord, 2.8, 1)
        Return Position
    End Function
    Public Function GetPlayPosition(ByVal PlayNumber As Integer, ByVal PlayType As String, Optional ByVal BlockNumber As Integer = 0) As RectangleF
        ' Uses the Ontario layout whatever the province, and does not pass BlockNumber on.
        Return GetPlayPosition_Ont(PlayNumber, PlayType)
    End Function
    Private Function GetPlayPosition_Ont(ByVal PlayNumber As Integer, ByVal PlayType As String) As RectangleF
        'Desc: Finds point to print a given play type/number
        '    on Ontario pre-printed tickets
        Dim ColO As Integer
        Dim RowO As Integer
        ' The first three rows hold 13 play numbers and the next four hold 12. Numbers from 88 up
        ' share the last row, and 0 or negatives land there too, with a negative column.
        Select Case PlayNumber
            Case 1 To 13
                RowO = 0
            Case 14 To 26
                RowO = 1
            Case 27 To 39
                RowO = 2
            Case 40 To 51
                RowO = 3
            Case 52 To 63
                RowO = 4
            Case 64 To 75
                RowO = 5
            Case 76 To 87
                RowO = 6
            Case Else
                RowO = 7
        End Select
        Dim YCoord As Single = PlayPosition_YCoord - (RowO * PlayPosition_ColOffset)
        ' H marks sit 4 below the row's base line.
        If PlayType = "H" Then YCoord -= 4
        Select Case PlayNumber
            Case 1 To 13
                ColO = PlayNumber - 1
            Case 14 To 26
                ColO = PlayNumber - 14
            Case 27 To 39
                ColO = PlayNumber - 27
            Case 40 To 51
                ColO = PlayNumber - 40
            Case 52 To 63
                ColO = PlayNumber - 52
            Case 64 To 75
                ColO = PlayNumber - 64
            Case 76 To 87
                ColO = PlayNumber - 76
            Case Else
                ColO = PlayNumber - 88
        End Select
        ' Columns step 5 right from the row start: play 45 is row 3, column 5, giving X 51.48 and
        ' Y 104.4 before adjustment.
        Dim XCoord As Single = PlayPosition_XCoord + (ColO * PlayPosition_RowOffset)
        XCoord += sHorizAdjust
        YCoord -= sVerticalAdjust
        Dim Position As New RectangleF(XCoord, YCoord, 2.8, 1)
        Return Position
    End Function
    Private Function GetPlayPosition_Que(ByVal PlayNumber As Integer, ByVal PlayType As String, ByVal BlockNumber As Integer) As RectangleF
        Dim Row As Integer = PlayNumber - 1
        Dim Column As Integer = 0
        ' T picks the second column and H or U the third; every other play type uses the first.
        If PlayType = "T" Then
            Column = 1
        ElseIf PlayType = "H" Or PlayType = "U" Then
            Column = 2
        End If
        Dim YCoord As Single = PlayPosition_YCoord + (Row * PlayPosition_RowOffset)
        ' Rows run down the slip, one per play number, and each block shifts the mark left by
        ' PlayItem_XCoord_BlockOffset.
        Dim XCoord As Single = PlayPosition_XCoord + (Column * PlayPosition_ColOffset) - (BlockNumber * PlayItem_XCoord_BlockOffset)
        ' As in GetProgramNumberPosition, the vertical adjustment applies to X and the horizontal
        ' one to Y.
        XCoord -= sVerticalAdjust
        YCoord -= sHorizAdjust
        Dim Position As New RectangleF(XCoord, YCoord, 2.45, 0.7)
        Return Position
    End Function
End Class
