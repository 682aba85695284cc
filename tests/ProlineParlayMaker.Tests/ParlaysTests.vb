''' <summary>
''' Parlays: Make Parlay List, editing the list, the summary, Copy and the list display
''' options, each run from the main window; then the rules of parlay choice and bet sizes.
''' </summary>
<TestFixture>
Public Class ParlaysTests

    Private Form As frmParlayMaker
    Private Tab As ProlineClass

    ''' <summary>An Ontario Proline tab with four plays, each typed in at 180 and 60%.</summary>
    <SetUp>
    Public Sub FourPricedPlays()
        Form = TestSupport.LoadMainForm()
        Tab = Form.ProlineClass
        AddPlays("1v", "2h", "3v", "4h")
    End Sub

    <TearDown>
    Public Sub ClearLle()
        Tab.MyLleList.Clear()
    End Sub

    <Test>
    Public Sub MakeParlayListBuildsPricedParlaysWithKellyBets()
        MakeParlayList()

        CollectionAssert.AreEqual({"  1V -  2H -  3V ", "  1V -  2H -  4H ", "  1V -  3V -  4H ", "  2H -  3V -  4H "}, Rows())
        Dim Row As ListViewItem = Tab.ParlaysListView.lvParlays.Items(0)
        ' Payout, PayAvg, Prob, Edge, Wager: 1.8^3, 0.6^3, and Kelly (PLP) on 10,000 x 0.25.
        CollectionAssert.AreEqual({"   5.83", "   5.83", " 21.60", " +26%", "   70"}, {Row.SubItems(1).Text, Row.SubItems(2).Text, Row.SubItems(3).Text, Row.SubItems(4).Text, Row.SubItems(5).Text})
        Assert.AreEqual("Parlays :  4", Tab.staTotalParlays.Text)
        Assert.AreEqual("Wagered :  $280", Tab.staTotalWagered.Text)
    End Sub

    <Test>
    Public Sub ParlayListIsSelectedEditedAndSorted()
        Tab.Plays("  4H ").txtProbPc.Text = "65"
        TestSupport.Raise(Tab.Plays("  4H ").txtProbPc, "LostFocus", EventArgs.Empty)
        MakeParlayList()
        Dim View As ParlaysListView = Tab.ParlaysListView
        ' Mono keeps SelectedItems empty until the list has a window, as a shown list has.
        Dim Handle As IntPtr = View.lvParlays.Handle

        ' Select options.
        Choose(View.cboSelectParlays, "By Game", "2")
        Assert.AreEqual(3, View.lvParlays.SelectedItems.Count)
        Choose(View.cboSelectParlays, "Invert Selected")
        Assert.AreEqual("  1V -  3V -  4H ", View.lvParlays.SelectedItems(0).Text)
        Choose(View.cboSelectParlays, "By Edge", "30")
        Assert.AreEqual(3, View.lvParlays.SelectedItems.Count)
        Choose(View.cboSelectParlays, "By Ex $$ Win", "1000")
        Assert.AreEqual(0, View.lvParlays.SelectedItems.Count)
        Choose(View.cboSelectParlays, "Select All")
        Assert.AreEqual(4, View.lvParlays.SelectedItems.Count)

        ' Actions: Edit Bet Size (dialog), Delete, Filter, Reset Bet Sizes; the context menu.
        Choose(View.cboSelectParlays, "By Game", "1v")
        Dim Seen As List(Of String) = TestSupport.Dialogs(Sub() Choose(View.cboParlaysAction, "Edit Bet Size"), AddressOf AnswerBetSize)
        Assert.AreEqual(1, Seen.Count)
        CollectionAssert.AreEqual({15, 15, 15, 102}, BetSizes())
        Choose(View.cboParlaysAction, "Reset Bet Sizes")
        CollectionAssert.AreEqual({73, 102, 102, 102}, BetSizes())
        Choose(View.cboSelectParlays, "By Game", "4")
        Choose(View.cboParlaysAction, "Delete")
        CollectionAssert.AreEqual({"  1V -  2H -  3V "}, Rows())
        MakeParlayList()
        Choose(View.cboSelectParlays, "By Game", "3")
        Choose(View.cboParlaysAction, "Filter")
        CollectionAssert.AreEqual({"  1V -  2H -  3V ", "  1V -  3V -  4H ", "  2H -  3V -  4H "}, Rows())
        View.lvParlays.Items(0).Selected = True
        View.mnuParlayListDelete.PerformClick()
        Assert.AreEqual(2, Rows().Count)

        ' A column click sorts by it, a second click reverses; Sort Now uses the default sort.
        MakeParlayList()
        TestSupport.Raise(View.lvParlays, "ColumnClick", New ColumnClickEventArgs(4))
        Assert.AreEqual("  1V -  2H -  3V ", Rows()(3))
        TestSupport.Raise(View.lvParlays, "ColumnClick", New ColumnClickEventArgs(4))
        Assert.AreEqual("  1V -  2H -  3V ", Rows()(0))
        Form.mnuParSortEdge.PerformClick()
        Form.mnuParlaysSortNow.PerformClick()
        Assert.AreEqual("  1V -  2H -  3V ", Rows()(3))
        ' Auto sort applies after Make Parlay List.
        Form.mnuParlayAutoSort.Checked = True
        MakeParlayList()
        Assert.AreEqual("  1V -  2H -  3V ", Rows()(3))
        Form.mnuParlayAutoSort.Checked = False

        Choose(View.cboParlaysAction, "Clear")
        Assert.AreEqual(0, Rows().Count)
        Assert.AreEqual("Parlays :  0", Tab.staTotalParlays.Text)
    End Sub

    <Test>
    Public Sub RefreshSummaryShowsCountsWagerAndAppearances()
        Form.mnuParlaySize4.PerformClick()
        MakeParlayList()
        Tab.txtParlaySummary.Text = ""
        TestSupport.Raise(Tab.btnRefreshSummary, "Click", EventArgs.Empty)

        Dim Lines() As String = Split(Tab.txtParlaySummary.Text, ControlChars.NewLine)
        Assert.AreEqual(" 3 Tms    4    $252", Lines(1))
        Assert.AreEqual(" 4 Tms    1     $45", Lines(2))
        Assert.AreEqual("Total     5    $297", Lines(3))
        Assert.AreEqual("Win Exp: $81.66", Lines(5))
        ' Each pick with the number of parlays it is in and the dollars on them.
        Assert.AreEqual("  1V      4    $234", Lines(7))
        Assert.AreEqual("  4H      4    $234", Lines(10))
        Assert.AreEqual(12, Lines.Length)
    End Sub

    <Test>
    Public Sub CopyPutsTheParlayListOnTheClipboard()
        MakeParlayList()
        Clipboard.Clear()
        Form.mnuCopy.PerformClick()

        Dim Lines() As String = Split(Clipboard.GetText(), ControlChars.NewLine)
        StringAssert.StartsWith("PROLINE PARLAYS  ", Lines(0))
        StringAssert.StartsWith("Parlays ", Lines(1))
        StringAssert.StartsWith("  1V -  2H -  3V ", Lines(2))
        StringAssert.Contains("$70", Lines(2))
        Assert.AreEqual(7, Lines.Length)
    End Sub

    <Test>
    Public Sub ListDisplayOptionsAddAndRemoveColumns()
        MakeParlayList()
        Dim View As ParlaysListView = Tab.ParlaysListView
        CollectionAssert.AreEqual({"Parlays", "Payout", "PayAvg", "Prob", "Edge", "Wager"}, Headers())

        Form.mnuLdoExpectedWin.PerformClick()
        Form.mnuLdoPayout.PerformClick()
        Form.mnuLdoPayAverage.PerformClick()
        CollectionAssert.AreEqual({"Parlays", "Prob", "Edge", "Wager", "$$ Exp"}, Headers())
        Dim Row As ListViewItem = View.lvParlays.Items(0)
        Assert.AreEqual(5, Row.SubItems.Count)
        Assert.AreEqual(" 21.60", Row.SubItems(1).Text)
        Assert.AreEqual("   70", Row.SubItems(3).Text)
        Assert.AreEqual(" 18.18", Row.SubItems(4).Text)

        Form.mnuLdoWinProb.PerformClick()
        Form.mnuLdoEdge.PerformClick()
        Form.mnuLdoBetSize.PerformClick()
        Form.mnuLdoExpectedWin.PerformClick()
        CollectionAssert.AreEqual({"Parlays"}, Headers())
        Assert.AreEqual(1, View.lvParlays.Items(0).SubItems.Count)
        Assert.IsFalse(Form.mnuLdoBox.Available)
    End Sub

    ' ---- The rules of parlay choice and bet sizes ----

    <Test>
    Public Sub ParlaySizesLinkedPlaysAndSideTotalMixChooseTheParlays()
        TestSupport.Raise(Tab.cmdListClear, "Click", EventArgs.Empty)
        AddPlays("1v", "2h", "3v")
        AddPlays("6UV", "1u")
        TestSupport.Price(Tab.Plays("  6U -  6V "), "300", "40")

        ' Count linked plays as 1 play: size 3 by plays, so 1V and 1U never meet.
        MakeParlayList()
        Assert.AreEqual(7, Rows().Count)
        Assert.IsTrue(Rows().Contains("  1V -  2H -  6U -  6V "))
        ' As 2 plays: size 3 by games, so the two-game play goes with one other play.
        Form.mnuCountLinkedPlaysAs2.PerformClick()
        Form.mnuCountLinkedPlaysAs1.PerformClick()
        Assert.AreEqual(2, Tab.CountLinkedPlaysAs)
        MakeParlayList()
        CollectionAssert.AreEquivalent({"  1V -  2H -  3V ", "  1V -  6U -  6V ", "  2H -  6U -  6V ", "  3V -  6U -  6V ", "  2H -  3V -  1U ", "  6U -  6V -  1U "}, Rows())
        ' Both: a size between the two counts will do.
        Form.mnuCountLinkedPlaysAs1.PerformClick()
        Assert.AreEqual(3, Tab.CountLinkedPlaysAs)
        MakeParlayList()
        Assert.AreEqual(11, Rows().Count)
        ' Side/total mix lets 1V and 1U share a parlay.
        Form.mnuAllowSideTotalMix.PerformClick()
        MakeParlayList()
        Assert.AreEqual(14, Rows().Count)
        Assert.IsTrue(Rows().Contains("  1V -  2H -  1U "))
    End Sub

    <Test>
    Public Sub KeysFillersMinimumEdgeAndLleLeaveParlaysOut()
        Form.mnuParlaySize4.PerformClick()
        Tab.ParlaysListView.txParlayMinEx.Text = "30"
        MakeParlayList()
        CollectionAssert.AreEqual({"  1V -  2H -  3V -  4H "}, Rows())

        ' No minimum edge; a filler fills a ticket only where the plays without it make none.
        Tab.ParlaysListView.txParlayMinEx.Text = ""
        MakeParlayList()
        Assert.AreEqual(5, Rows().Count)
        Tab.Plays("  4H ").mnuStatusFiller.PerformClick()
        MakeParlayList()
        Assert.AreEqual(4, Rows().Count)
        Assert.IsFalse(Rows().Contains("  1V -  2H -  3V -  4H "))
        ' With a key, every parlay holds it.
        Tab.Plays("  1V ").mnuStatusKey.PerformClick()
        MakeParlayList()
        CollectionAssert.AreEqual({"  1V -  2H -  3V ", "  1V -  2H -  4H ", "  1V -  3V -  4H "}, Rows())
        ' A parlay in the LLE list is left out, and the filler then fills its place.
        Tab.txtNewLle.Text = "1v-2h-3v"
        TestSupport.Raise(Tab.btnLleAdd, "Click", EventArgs.Empty)
        MakeParlayList()
        CollectionAssert.AreEqual({"  1V -  2H -  4H ", "  1V -  3V -  4H ", "  1V -  2H -  3V -  4H "}, Rows())
        ' A blocked play is in none.
        Tab.Plays("  3V ").mnuStatusBlocked.PerformClick()
        MakeParlayList()
        CollectionAssert.AreEqual({"  1V -  2H -  4H "}, Rows())
    End Sub

    <Test>
    Public Sub PointSpreadParlaysUseFixedPayoutsAndBoxing()
        Form.mnuAddNewTabPS_OLG_Nfl.PerformClick()
        ' Mono raises no SelectedIndexChanged on the unshown tab control; Windows would.
        TestSupport.Raise(Form.TabControl, "SelectedIndexChanged", EventArgs.Empty)
        Tab = Form.ProlineClass
        Assert.AreEqual("PointSpread", Tab.LotteryType)
        AddPlays("1v", "2h", "3v", "4h", "5v")
        Form.mnuLdoBox.PerformClick()

        ' Sizes 4 and 5 at 60% win, 10% push; no boxing yet. Four legs pay 10, three 5, two 2.
        MakeParlayList()
        Assert.AreEqual(6, Rows().Count)
        Assert.AreEqual(10, Tab.Parlays(0).Payout)
        Assert.AreEqual(7.39, Tab.Parlays(0).PayoutAverage, 0.01)
        ' Box Games with 4 teams boxed: the four-play parlays use the boxed table.
        Tab.chkBoxGames.Checked = True
        Tab.mnuBox4Teams.Checked = True
        MakeParlayList()
        Assert.AreEqual("*", Tab.ParlaysListView.lvParlays.Items(0).SubItems(1).Text)
        Assert.AreEqual("", Tab.ParlaysListView.lvParlays.Items(5).SubItems(1).Text)
        Assert.AreEqual(7.43, Tab.Parlays(0).PayoutAverage, 0.01)

        ' A ten-team parlay is priced from the table and counted under 10 in the summary.
        AddPlays("6h", "7v", "8h", "9v", "10h")
        Form.mnuParlaySize4.PerformClick()
        Form.mnuParlaySize5.PerformClick()
        Form.mnuParlaySize10.PerformClick()
        MakeParlayList()
        Assert.AreEqual(1, Rows().Count)
        Assert.AreEqual(400, Tab.Parlays(0).Payout)
        StringAssert.StartsWith("10 Tms    1", Split(Tab.txtParlaySummary.Text, ControlChars.NewLine)(1))
    End Sub

    <Test>
    Public Sub BetSizesFollowTheChoiceBankrollAndCorrection()
        ' Four parlays, each edge 25.97% at 5.832.
        Dim Sizes As New Dictionary(Of String, Integer())
        Sizes.Add("Leave Bets Blank", {0, 0, 0, 0})
        Sizes.Add("By Fixed Bet Size", {10, 10, 10, 10})
        Sizes.Add("By Fixed Total Bets", {25, 25, 25, 25})
        Sizes.Add("Kelly Criterion (PLP Method)", {70, 70, 70, 70})
        Sizes.Add("Kelly Criterion (Not Adjusted)", {134, 134, 134, 134})
        For Each Choice As String In Sizes.Keys
            Tab.cboParlayBetSizes.Text = Choice
            MakeParlayList()
            CollectionAssert.AreEqual(Sizes(Choice), BetSizes(), Choice)
        Next

        ' Kelly's adjust factor and cap, and the bankroll boxes.
        Tab.txtBetAdjustFactor.Text = "0.5"
        MakeParlayList()
        Assert.AreEqual(67, Tab.Parlays(0).BetSize)
        Tab.txtBetAdjustFactor.Text = "1"
        Tab.txtKellyPresetTotal.Text = "200"
        MakeParlayList()
        Assert.AreEqual(50, Tab.Parlays(0).BetSize)
        Tab.txtKellyPresetTotal.Text = ""
        Form.txtBankrollAdjust.Text = ""
        MakeParlayList()
        Assert.AreEqual(537, Tab.Parlays(0).BetSize)
        Form.txtBankroll.Text = "5000"
        Form.txtBankrollAdjust.Text = "2"
        MakeParlayList()
        Assert.AreEqual(537, Tab.Parlays(0).BetSize)
        ' A play's Adj$ box scales the Kelly bets of the parlays that hold it.
        Tab.Plays("  4H ").txtBetAdjust.Text = "0.5"
        TestSupport.Raise(Tab.Plays("  4H ").txtBetAdjust, "LostFocus", EventArgs.Empty)
        MakeParlayList()
        CollectionAssert.AreEqual({537, 269, 269, 269}, BetSizes())

        ' FinalBetSize: fractions from .7 go up; under 2 is 2; corrected sizes go to the 5 from
        ' 20 to 30 and to the 10 above that.
        Tab.cboParlayBetSizes.Text = "By Fixed Total Bets"
        Dim Totals() As String = {"0", "7", "30", "31", "94", "186"}
        Dim Plain() As Integer = {0, 2, 7, 8, 23, 46}
        Dim Corrected() As Integer = {0, 2, 8, 8, 25, 50}
        For I As Integer = 0 To Totals.Length - 1
            Tab.txtFixedTotalBets.Text = Totals(I)
            MakeParlayList()
            Assert.AreEqual(Plain(I), Tab.Parlays(0).BetSize, Totals(I))
        Next
        Form.mnuCorrectBetSize.PerformClick()
        For I As Integer = 0 To Totals.Length - 1
            Tab.txtFixedTotalBets.Text = Totals(I)
            MakeParlayList()
            Assert.AreEqual(Corrected(I), Tab.Parlays(0).BetSize, Totals(I))
        Next
    End Sub

    ' ---- Helpers ----

    ''' <summary>Adds plays at 180 and 60%, or on fixed payouts at 60% win and 10% push.</summary>
    Private Sub AddPlays(ByVal ParamArray Texts() As String)
        For Each Text As String In Texts
            TestSupport.AddPlays(Tab, Text)
            If Tab.PayoutPricesFixed Then
                TestSupport.Price(Tab.Plays(Tab.Plays.Count - 1), "", "60/10")
            Else
                TestSupport.Price(Tab.Plays(Tab.Plays.Count - 1), "180", "60")
            End If
        Next
    End Sub

    Private Sub MakeParlayList()
        TestSupport.Raise(Tab.ParlaysListView.cmdParlay, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>Types Entry into the select box, if given, and picks Option in the combo.</summary>
    Private Sub Choose(ByVal Combo As ComboBox, ByVal [Option] As String, Optional ByVal Entry As String = Nothing)
        If Entry IsNot Nothing Then Tab.ParlaysListView.txtSelectParlays.Text = Entry
        Combo.SelectedIndex = Combo.FindStringExact([Option])
    End Sub

    Private Shared Sub AnswerBetSize(ByVal Dialog As Form)
        CType(Dialog, diaEditBetSize).txtBetSize.Text = "15"
        CType(Dialog, diaEditBetSize).OK_Button.PerformClick()
    End Sub

    Private Function Rows() As List(Of String)
        Dim Result As New List(Of String)
        For Each Row As ListViewItem In Tab.ParlaysListView.lvParlays.Items
            Result.Add(Row.Text)
        Next
        Return Result
    End Function

    Private Function Headers() As List(Of String)
        Dim Result As New List(Of String)
        For Each Header As ColumnHeader In Tab.ParlaysListView.lvParlays.Columns
            Result.Add(Header.Text)
        Next
        Return Result
    End Function

    Private Function BetSizes() As List(Of Integer)
        Dim Result As New List(Of Integer)
        For Each Parlay As ParlayItem In Tab.Parlays
            Result.Add(CInt(Parlay.BetSize))
        Next
        Return Result
    End Function

End Class
