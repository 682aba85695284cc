Public Class PrinterControl

    Private ProlineClass As ProlineClass
    Private sPointSpreadPayouts As Single()

    ' used to keep track of print alignment between printers and programs
    Private PrinterAlignItem As PrintAlignment

    ' Used for printing tickets
    Private WithEvents TicketPrinter As TicketPrint

    ''' <summary>
    ''' Rebuilt on each fresh "Print Tickets" click and kept between "Resume Print" clicks.
    ''' </summary>
    Private Parlays_ToPrinter As PrinterParlayClass
    Private TicketsToPrintList As Object()

    Private iMaxTicketPayout As Integer
    Private bTicketPrintRandom As Boolean
    Private bSkipFirstLine As Boolean
    Private iTicketPrintColumn As Integer

    ''' <summary>
    ''' Shared, so job numbers keep rising across every PrinterControl in the process, including
    ''' clicks later stopped by an invalid printer.
    ''' </summary>
    Shared PrintJobCount As Integer


    Public Sub New(ByVal MyParent As ProlineClass)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Dock = System.Windows.Forms.DockStyle.Fill
        ProlineClass = MyParent
        '-------------------------------------------------------------------
        ' Point spread payouts is not menu only driven so read in 
        If ProlineClass.LotteryType = "PointSpread" Then _
        sPointSpreadPayouts = Provinces(ProlineClass.Province).PointSpreadPayouts(ProlineClass.ProgramNumber)

        '-------------------------------------------------------------------
        ' Get List of all currently installed printers
        '-------------------------------------------------------------------
        ' Use a sorted list to weed out duplicates and sort
        '-------------------------------------------------------------------
        Dim SortedPrinters As New SortedList
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Dim PrinterName As String = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)
            ' ignore the FAX and XPS drivers
            If PrinterName.Trim = "Fax" Or
               PrinterName.Contains("Microsoft XPS") Then
                Continue For
            End If
            SortedPrinters.Add(PrinterName, PrinterName)
        Next
        For j = 0 To SortedPrinters.Count - 1
            cboPrinters.Items.Add(SortedPrinters.GetByIndex(j))
        Next
        '-------------------------------------------------------------------
        '-------------------------------------------------------------------
        ' Set the Number of Print Array 
        '-------------------------------------------------------------------
        If SortedPrinters.Count > 0 Then cboPrintHowMany.SelectedIndex = 0

        '-------------------------------------------------------------------
        ' Set the printing information 
        '-------------------------------------------------------------------
        ResetPrintList(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Retrieves the print menu options
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReadPrintMenuBar()
    End Sub
    ''' <summary>
    ''' Calls the MainForm and sets the print menu options
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPrintMenuBar()
        ' Return options to Main Form menu for saving later in Store subroutine
        frmParlayMaker.mnuPrintRandom.Checked = TicketPrintRandom
        frmParlayMaker.mnuSkipFirstLine.Checked = SkipFirstLine

        ' retrieve 100 max press by default
        frmParlayMaker.mnuPrintMax_Reset()
    End Sub
    ''' <summary>
    ''' Current Printer Name (or default first in list)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PrinterName() As String
        Get
            If cboPrinters.Items.Count > 0 AndAlso _
               cboPrinters.SelectedIndex > -1 Then
                Return cboPrinters.SelectedItem.ToString.Trim
            Else
                Return ""
            End If
        End Get
        Set(value As String)
            Try
                ' Comparing a String with Nothing treats Nothing as "", so an empty name also
                ' clears the selection.
                If value <> Nothing Then
                    cboPrinters.SelectedItem = value
                Else
                    cboPrinters.SelectedIndex = -1
                End If
            Catch ex As Exception
                cboPrinters.SelectedIndex = -1
            End Try
        End Set
    End Property
    ''' <summary>
    '''   Max Ticket Payout allowed to be printed.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxTicketPayout() As Integer
        Get
            Return iMaxTicketPayout
        End Get
        Set(ByVal Value As Integer)
            iMaxTicketPayout = Value
        End Set
    End Property
    ''' <summary>
    '''   If Skip first line then WON"T print on first blank line of a ticket
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SkipFirstLine() As Boolean
        Get
            Return bSkipFirstLine
        End Get
        Set(ByVal Value As Boolean)
            bSkipFirstLine = Value
        End Set
    End Property

    ''' <summary>
    '''   If True then that order lines of ticket up randomly
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TicketPrintRandom() As Boolean
        Get
            Return bTicketPrintRandom
        End Get
        Set(ByVal Value As Boolean)
            bTicketPrintRandom = Value
        End Set
    End Property
    ''' <summary>
    '''   Column Number to be Printed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TicketPrintColumn() As Integer
        Get
            Return iTicketPrintColumn
        End Get
        Set(ByVal Value As Integer)
            iTicketPrintColumn = Value
        End Set
    End Property

    '----------------------------------------------------------------------------------------
    '
    '  PrintRoutine does not use GetEnumerator
    '  as when printing a lot of tickets need to "save position"
    '
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' Resets the print status display
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub ResetPrintList(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmsResetPrint.Click

        cmdPrintTickets.Text = "Print Tickets"
        lblPrintingTickets.Text = "Ready to start print"
        lblPrintStatus.Text = ""

        lblTicketsPrintedNumber.Text = ""
        lblTicketsPrintedCash.Text = ""

        lblTicketsToPrintNumber.Text = ""
        lblTicketsToPrintCash.Text = ""

    End Sub

    Private Sub cmsPrintMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPrint100Max.Click, cmsPrint300Max.Click, cmsPrint600Max.Click, cmsPrint999Max.Click, cmsPrint2000Max.Click, cmsPrint3000Max.Click, cmsPrintNoPayoutMax.Click
        MaxTicketPayout = Val(CType(sender, ToolStripMenuItem).Text)
        frmParlayMaker.mnuPrintMax_Reset()
    End Sub

    Private Sub cboPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinters.SelectedIndexChanged

        ' retrieve the saved print alignment for the printer
        Dim PrinterKey As String = cboPrinters.SelectedItem.ToString.Trim & "**" & _
                                   ProlineClass.Province & "**" & ProlineClass.LotteryType
        ' if printer hasn't been assigned a print setup then create it
        If Not PrintersAlign.Contains(PrinterKey) Then _
            PrintersAlign.Add(cboPrinters.SelectedItem.ToString, _
                              ProlineClass.Province, ProlineClass.LotteryType)
        ' Offsets are kept per printer, province and lottery type, keyed as
        ' "printer**province**type", so each combination keeps its own alignment.
        PrinterAlignItem = PrintersAlign(PrinterKey)

        ' txtAdjustHorizontal sits beside the "Move Down" label and holds MoveDown, and
        ' txtAdjustVertical sits beside "Move Right" and holds MoveRight.
        txtAdjustHorizontal.Text = PrinterAlignItem.MoveDown
        txtAdjustVertical.Text = PrinterAlignItem.MoveRight

    End Sub

    ''' <summary>
    ''' Edits reach the stored alignment only when the box loses focus, and the text goes in as
    ''' typed.
    ''' </summary>
    Private Sub txtAdjustHorizontal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdjustHorizontal.LostFocus
        If Not IsNothing(PrinterAlignItem) Then _
        PrinterAlignItem.MoveDown = txtAdjustHorizontal.Text
    End Sub

    Private Sub txtAdjustVertical_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdjustVertical.LostFocus
        If Not IsNothing(PrinterAlignItem) Then _
        PrinterAlignItem.MoveRight = txtAdjustVertical.Text
    End Sub
    ''' <summary>
    ''' Pounts Printers_Parlay classes to printer queue
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrintTickets_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintTickets.Click
        '-------------------------------------
        ' Make sure someone has entered some parlays then print
        '-------------------------------------

        If ProlineClass.Parlays.Count = 0 Then Exit Sub

        If PrinterName = "" Then
            MessageBox.Show("No Printer Selected", "Print Tickets", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------
        ' Add new Parlays to the existing print list and NOT been printed YET
        '------------------------------------------------------------------------------------------
        If cmdPrintTickets.Text = "Print Tickets" Then
            cmdPrintTickets.Enabled = False
            MyRoutines.Pause(1)
            ' PARLAY BOXING - need a "box" position code to add to a lot of payouts
            Dim Position As Integer = Val(ProlineClass.txtBoxedGame.Text)
            Dim BoxGameV As String = "", BoxGameH As String = ""
            If Position > 0 Then
                ' RSet pads the game number to three characters, so game 7 gives "-  7V " and "-
                ' 7H ". A longer number keeps only its first three characters.
                BoxGameV = "-" & RSet(Position, 3) & "V "
                BoxGameH = "-" & RSet(Position, 3) & "H "
            End If

            ' Create the Parlay List to be printed
            Parlays_ToPrinter = New PrinterParlayClass

            ' Transfer the leave Bet Sizes blank
            Parlays_ToPrinter.LeaveBetSizeBlank = ProlineClass.Parlays.LeaveBetSizeBlank

            For Each ParlayObject As ParlayItem In ProlineClass.Parlays
                If ParlayObject.BoxAdditionalGame AndAlso Position > 0 AndAlso Not ParlayObject.ContainsGameNumber(Position) Then
                    ' Parlay Boxing If this match is NOT on ticket then split in 2 and add code to end
                    Dim PrintPayout As Single
                    ' The boxed game makes the parlay one game longer, so its payout comes from
                    ' the table entry for Count + 1. This needs sPointSpreadPayouts, which the
                    ' constructor loads only for PointSpread.
                    PrintPayout = sPointSpreadPayouts(ParlayObject.Count + 1)
                    ' Split2 version is using odd/even columns
                    ' Split5 version is two separate columns - with taxes on only one side
                    If ParlayObject.BetSize < 4.0 Then
                        ' if split column option is selected then print on one randomly
                        If ProlineClass.SkipBoxFor2Wager Then
                            ' With SkipBoxFor2Wager set, a small bet prints untagged at its own
                            ' payout, as if the game were not boxed.
                            Parlays_ToPrinter.Add(ParlayObject.Description, ParlayObject.Payout, ParlayObject.BetSize)
                        Else
                            ' Rnd returns a Single from 0 up to 1, and storing it in an Integer
                            ' rounds it, so RndInt is 1 for values above 0.5 and 0 otherwise. This
                            ' gives roughly even odds between the two tags.
                            Dim RndInt As Integer = Rnd()
                            If RndInt = 1 Then
                                Try
                                    Parlays_ToPrinter.Add(ParlayObject.Description & BoxGameV, PrintPayout, ParlayObject.BetSize)
                                Catch ex As Exception
                                End Try
                            Else
                                ' add "missing match number added to BOTH sections of ticket"
                                Parlays_ToPrinter.Add(ParlayObject.Description & BoxGameH, PrintPayout, ParlayObject.BetSize)
                            End If
                        End If
                    Else
                        Dim SplitBetSizeColumn1, SplitBetSizeColumn2 As Integer
                        ' Integer conversion rounds half to even, so a bet of 5 splits 2 and 3 and
                        ' a bet of 7 splits 4 and 3. Whole-number bets always split into halves
                        ' that add back to the bet.
                        SplitBetSizeColumn1 = CType(ParlayObject.BetSize / 2, Integer)
                        SplitBetSizeColumn2 = CType(ParlayObject.BetSize - SplitBetSizeColumn1, Integer)
                        ' this is for odd bet sized - randomly make one section bigger
                        ' but only if there is an odd bet
                        If SplitBetSizeColumn1 <> SplitBetSizeColumn2 Then
                            Dim RndInt As Integer = Rnd()
                            If RndInt = 1 Then
                                Dim tempString As String
                                ' The swap is not undone, so later split parlays in this loop
                                ' start from the swapped tags.
                                tempString = BoxGameV
                                BoxGameV = BoxGameH
                                BoxGameH = tempString
                            End If
                        End If
                        Parlays_ToPrinter.Add(ParlayObject.Description & BoxGameV, PrintPayout, SplitBetSizeColumn1)
                        Parlays_ToPrinter.Add(ParlayObject.Description & BoxGameH, PrintPayout, SplitBetSizeColumn2)
                    End If
                Else
                    Parlays_ToPrinter.Add(ParlayObject.Description, ParlayObject.Payout, ParlayObject.BetSize)
                End If
            Next

            '-------------------------------------------------------------------------------
            ' Print All Parlays in list needs new printer object
            '-------------------------------------------------------------------------------
            TicketPrinter = New TicketPrint(ProlineClass, Parlays_ToPrinter)
            lblTicketsPrintedNumber.Text = "     0"
            lblTicketsPrintedCash.Text = "     0"


            ' The caption doubles as state. While it reads "Resume Print", clicks skip rebuilding
            ' and carry on with the same TicketPrinter and list.
            cmdPrintTickets.Text = "Resume Print"
            cmdPrintTickets.Enabled = True
        End If

        '------------------------------------------------------------------------------------------
        ' Set up Print Info and then go!
        '------------------------------------------------------------------------------------------

        '-------------------------------------------------------------------------------
        ' Set Name of Print Job
        '-------------------------------------------------------------------------------
        PrintJobCount += 1
        PrintDocument1.DocumentName = ProlineClass.LotteryType & " (" & PrintJobCount & ")"
        '-------------------------------------------------------------------------------


        '-------------------------------------------------------------------------------
        '  Printer Setting Name
        '-------------------------------------------------------------------------------
        PrintDocument1.PrinterSettings.PrinterName = cboPrinters.SelectedItem
        ' IsValid is False when the name does not match an installed printer.
        If PrintDocument1.PrinterSettings.IsValid = False Then
            MessageBox.Show("Printer is not responding", "Print Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1)
            Exit Sub
        End If


        '-------------------------------------------------------------------------------
        '  Process Printing
        '-------------------------------------------------------------------------------
        TicketPrinter.HorizontalAdjust = Val(txtAdjustHorizontal.Text)
        TicketPrinter.VerticalAdjust = Val(txtAdjustVertical.Text)

        ''--------------------------------------------
        ''   Only for Quebec - all other provinces use print column 0

        If ProlineClass.Province = "Quebec" Then

            ' Column 2 wins when both 2 and 3 are checked, and with neither checked column 1 is
            ' used.
            If cmsPrintColumn2.Checked Then
                TicketPrinter.PrintColumn = 2
            ElseIf cmsPrintColumn3.Checked Then
                TicketPrinter.PrintColumn = 3
            Else
                TicketPrinter.PrintColumn = 1
            End If
        Else
            TicketPrinter.PrintColumn = 0
        End If

        ' Set the defaults to zero to void them
        TicketPrinter.LotSize = 0
        TicketPrinter.CashLotSize = 0
        ' An empty or non-numeric amount also gives 0, the same as no limit.
        If cboPrintHowMany.Text = "By Cash" Then
            TicketPrinter.CashLotSize = Val(txtPrintHowMany.Text)
        ElseIf cboPrintHowMany.Text = "By Lot Size" Then
            TicketPrinter.LotSize = Val(txtPrintHowMany.Text)
        End If


        TicketPrinter.MaxTicketPayout = MaxTicketPayout
        TicketPrinter.RandomPrintOrder = TicketPrintRandom
        TicketPrinter.SkipFirstLine = SkipFirstLine

        lblPrintingTickets.Text = "Printing tickets ....."
        ' Each element is the rectangle set for one page, and an empty result sends nothing to the
        ' printer.
        TicketsToPrintList = TicketPrinter.PrintParlays

        If TicketsToPrintList.Length > 0 Then
            ' For Custom PaperSize 
            Dim ps As Drawing.Printing.PaperSize
            ' PaperSize is in hundredths of an inch, so 425 by 800 is 4.25 by 8 inches, about 108
            ' by 203 mm.
            ps = New Drawing.Printing.PaperSize("ProLine Ticket", 425, 800)
            PrintDocument1.DefaultPageSettings.PaperSize() = ps

            PrintDocument1.DefaultPageSettings.Margins.Left = 0
            PrintDocument1.DefaultPageSettings.Margins.Right = 0
            PrintDocument1.DefaultPageSettings.Margins.Top = 0
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 0
            Try
                PrintDocument1.Print()
            Catch ex As Exception
                k = 0
                MessageBox.Show("An unexpected error was encountered in printing", _
                                "Print Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' Once the list holds no parlays, the caption returns, so the next click builds a fresh
        ' list from the current parlays.
        If Parlays_ToPrinter.Count = 0 Then cmdPrintTickets.Text = "Print Tickets"

        lblPrintingTickets.Text = "Current Print Job"

    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim pg As Printing.PrintPageEventArgs
        pg = e

        ' Page rectangles are drawn in millimetres, the unit the alignment label names.
        pg.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ''-------------------------------------------------------------

        pg.Graphics.FillRectangles(Brushes.Black, TicketsToPrintList(k))

        '------------------------------------------------------------
        ' print season variable points to the last array position to print
        k += 1
        ' k lives outside this handler because each page is a separate PrintPage call. It goes
        ' back to 0 after the last page, or when a job fails, so the next job starts with its
        ' first page.
        If k = TicketsToPrintList.Length Then
            e.HasMorePages = False
            k = 0
        Else
            e.HasMorePages = True
        End If

    End Sub
    ''' <summary>
    ''' Index of the next page in TicketsToPrintList.
    ''' </summary>
    Private k As Integer

    ''' <summary>
    ''' Fed by TicketPrinter's event. For example, a lot of 12 tickets worth 40 shows as "Total   12
    ''' Value   $40".
    ''' </summary>
    Private Sub PrintStatusUpdate(ByVal LotPrinted As Integer, ByVal LotCashPrinted As Integer, _
                                  ByVal TotalPrinted As Integer, ByVal TotalCashPrinted As Integer, _
                                  ByVal LeftToPrint As Integer, ByVal CashLeftToPrint As Integer) _
                                  Handles TicketPrinter.PrintStatusUpdate


        '-----------------------------------------
        lblPrintStatus.Text = "Total" & CType(LotPrinted, String).PadLeft(5) & _
                              "   Value" & ("$" & CType(LotCashPrinted, String)).PadLeft(6)
        ' Refresh repaints the label at once instead of waiting for the next idle paint.
        lblPrintStatus.Refresh()
        '-----------------------------------------
        lblTicketsPrintedNumber.Text = CType(TotalPrinted, String).PadLeft(6)
        lblTicketsPrintedCash.Text = CType(TotalCashPrinted, String).PadLeft(6)

        lblTicketsToPrintNumber.Text = CType(LeftToPrint, String).PadLeft(6)
        lblTicketsToPrintCash.Text = CType(CashLeftToPrint, String).PadLeft(6)

        lblTicketsPrintedNumber.Refresh()
        lblTicketsPrintedCash.Refresh()
        lblTicketsToPrintNumber.Refresh()
        lblTicketsToPrintCash.Refresh()
    End Sub



End Class
