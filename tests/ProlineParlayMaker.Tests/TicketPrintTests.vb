''' <summary>
''' Ticket printing (Premium, Ontario, not Props) to the stand-in printer of stubs/printer: the
''' CUPS queue "PDF", which writes each job as a PDF file.
''' </summary>
<TestFixture>
Public Class TicketPrintTests

    <TearDown>
    Public Sub BackToBasic()
        MainPage.UserAccessLevel = MainPage.AccessLevels.Basic
    End Sub

    <Test>
    Public Sub PrintTicketsWritesOnePagePerTicketAndResumesAfterTheLot()
        Dim Form As frmParlayMaker = TestSupport.LoadMainForm()
        ' Load ran the licence check (Basic); the Premium tab is made afterwards, as File > New Tab.
        MainPage.UserAccessLevel = MainPage.AccessLevels.Premium
        Form.mnuAddNewTabProline.PerformClick()
        TestSupport.Raise(Form.TabControl, "SelectedIndexChanged", EventArgs.Empty)
        Dim Tab As ProlineClass = Form.ProlineClass
        Dim Printer As PrinterControl = Tab.PrintControl
        Assert.IsTrue(Form.mnuTicketPrint.Available)

        TestSupport.AddPlays(Tab, "1V", "2H", "3V")
        For Each Play As PlayItem In Tab.Plays
            TestSupport.Price(Play, "250", "60")
        Next
        Tab.cboParlayBetSizes.SelectedIndex = 1
        Tab.txtFixedBetSize.Text = "111"
        TestSupport.Raise(Tab.ParlaysListView.cmdParlay, "Click", EventArgs.Empty)
        Assert.AreEqual(1, Tab.Parlays.Count)

        Dim Click As Action = Sub() TestSupport.Raise(Printer.cmdPrintTickets, "Click", EventArgs.Empty)
        Assert.AreEqual({"No Printer Selected"}, TestSupport.Dialogs(Click).ToArray)

        Printer.cboPrinters.SelectedItem = "PDF"
        ' Payout 15.625 caps the bet of 111 at 999: 50, 50, 9 and 2 (else 100, 9 and 2).
        Printer.cmsPrint999Max.PerformClick()
        Assert.IsTrue(Form.mnuPrint999Max.Checked)
        Printer.cboPrintHowMany.SelectedIndex = 2
        Printer.txtPrintHowMany.Text = "3"

        Assert.AreEqual(3, PdfPages(Click))
        Assert.AreEqual("Resume Print", Printer.cmdPrintTickets.Text)
        Assert.AreEqual(1, PdfPages(Click))
        Assert.AreEqual("Print Tickets", Printer.cmdPrintTickets.Text)
        Assert.AreEqual("4", Printer.lblTicketsPrintedNumber.Text.Trim)
        Assert.AreEqual("111", Printer.lblTicketsPrintedCash.Text.Trim)
    End Sub

    <Test>
    Public Sub BetSizesSnapToTicketSizesAndStayUnderThePayoutCap()
        Dim Queue As New PrinterParlayClass
        Queue.Add(" 1V -  2H -  3V ", 2.5, 211)    ' 100, 100, then 11 leaves 9 and 2
        Queue.Add(" 1V -  2H -  4T ", 3, 57)       ' 50, 7
        Queue.Add(" 1V -  3V -  4T ", 3, 27)       ' 25, 2
        Queue.Add(" 2H -  3V -  4T ", 45, 40)      ' capped: 990 / 45 = 22 gives 20, 20
        Queue.Add(" 1V -  2H -  5V ", 600, 45)     ' above half the cap: 40, 5
        Dim Printer As TicketPrint = NewTicketPrint(Queue, 0, 0)
        Printer.MaxTicketPayout = 990

        Assert.AreEqual("100,50,25,20,40,100,7,2,20,5,9,2", BetsMarked(Printer.PrintParlays()))
        Assert.AreEqual(380, Printer.WagersPrinted)
        Assert.AreEqual(0, Queue.Count)
    End Sub

    <Test>
    Public Sub LotAndCashLimitsStopAPrintAndTheNextResumes()
        Dim Queue As New PrinterParlayClass
        Queue.Add(" 1V -  2H -  3V ", 2.5, 211)
        Queue.Add(" 1V -  2H -  4T ", 2.5, 30)
        Dim ByLot As TicketPrint = NewTicketPrint(Queue, 3, 0)
        Assert.AreEqual("100,30,100", BetsMarked(ByLot.PrintParlays()))
        Assert.AreEqual("9,2", BetsMarked(ByLot.PrintParlays()))
        Assert.AreEqual(5, ByLot.TicketsPrinted)

        ' 40 leaves 11 of the 51: 10 would leave 1, so 9, then 2.
        Queue.Add(" 1V -  2H -  3V ", 3, 40)
        Queue.Add(" 1V -  2H -  4T ", 3, 40)
        Dim ByCash As TicketPrint = NewTicketPrint(Queue, 0, 51)
        Assert.AreEqual("40,9,2", BetsMarked(ByCash.PrintParlays()))
        Assert.AreEqual(51, ByCash.WagersPrinted)
        Assert.AreEqual(29, Queue.TotalWagered)
    End Sub

    <Test>
    Public Sub AZeroDigitOfAGameNumberGetsNoMark()
        ' Bet, then per leg a mark for each non-zero digit and one for the play type: game 7 has
        ' no tens digit and game 10 no units digit.
        Dim Queue As New PrinterParlayClass
        Queue.Add("  7V - 10H - 23T ", 2.5, 2)
        Dim Marks As Drawing.RectangleF() = NewTicketPrint(Queue, 0, 0).PrintParlays()(0)

        Assert.AreEqual(8, Marks.Length)
        Assert.IsFalse(Array.Exists(Marks, Function(Mark) Mark.IsEmpty))
    End Sub

    ''' <summary>A ticket printer for the start tab (Ontario Proline), set up as Print Tickets does.</summary>
    Private Shared Function NewTicketPrint(ByVal Queue As PrinterParlayClass, ByVal LotSize As Integer, ByVal CashLotSize As Integer) As TicketPrint
        Dim Printer As New TicketPrint(TestSupport.LoadMainForm().ProlineClass, Queue)
        Printer.LotSize = LotSize
        Printer.CashLotSize = CashLotSize
        Return Printer
    End Function

    ''' <summary>
    ''' The bet of each ticket, read back from its first mark: Ontario Proline bet boxes start at
    ''' 11.24 mm and step 5 mm per size.
    ''' </summary>
    Private Shared Function BetsMarked(ByVal Tickets As Object()) As String
        Dim Sizes() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10, 20, 25, 30, 40, 50, 100}
        Dim Bets As New List(Of String)
        For Each Marks As Drawing.RectangleF() In Tickets
            Bets.Add(Sizes(CInt((Marks(0).X - 11.24) / 5)))
        Next
        Return String.Join(",", Bets)
    End Function

    ''' <summary>
    ''' Runs Print and returns the page count of the PDF the queue writes for it, then deletes the
    ''' file. cups-pdf writes into PDF/ under the home folder that /etc/passwd gives the printing
    ''' user, not under the HOME of the test.
    ''' </summary>
    Private Shared Function PdfPages(ByVal Print As Action) As Integer
        Dim Folder As String = ""
        For Each Line As String In IO.File.ReadAllLines("/etc/passwd")
            Dim Fields() As String = Line.Split(":"c)
            If Fields(0) = Environment.UserName Then Folder = IO.Path.Combine(Fields(5), "PDF")
        Next
        Dim Before As New List(Of String)
        If IO.Directory.Exists(Folder) Then Before.AddRange(IO.Directory.GetFiles(Folder, "*.pdf"))
        Assert.IsEmpty(TestSupport.Dialogs(Print))
        For Wait As Integer = 1 To 300
            Threading.Thread.Sleep(100)
            If Not IO.Directory.Exists(Folder) Then Continue For
            For Each File As String In IO.Directory.GetFiles(Folder, "*.pdf")
                If Before.Contains(File) Then Continue For
                Dim Info As New Diagnostics.ProcessStartInfo("pdfinfo", """" & File & """")
                Info.UseShellExecute = False
                Info.RedirectStandardOutput = True
                Info.RedirectStandardError = True
                Dim Run As Diagnostics.Process = Diagnostics.Process.Start(Info)
                Dim Text As String = Run.StandardOutput.ReadToEnd()
                Run.WaitForExit()
                ' A file still being written has no page count yet.
                If Run.ExitCode = 0 AndAlso Text.Contains("Pages:") Then
                    IO.File.Delete(File)
                    Return CInt(Val(Text.Substring(Text.IndexOf("Pages:") + 6)))
                End If
            Next
        Next
        Return 0
    End Function

End Class
