' Menu handlers for the parlay form: each one opens, saves, creates, renames or closes a tab,
' flips a check mark and copies it into the current tab's ProlineClass or into My.Settings, or
' loads payout odds. Tabs are kept twice, as ProlineClass objects in colProlineClasses and as
' pages of TabControl, and are added to both in the same order, so the selected page index plus
' one finds a page's class in the collection. Per-tab options go through Me.ProlineClass, while
' the Gpl, auto-fill and auto-download options go to My.Settings and so apply across tabs. Odds
' come either from the network in mnuDownloadOdds_Click or from the saved PayoutOddsFile in
' DownloadOddsFromFile. On their normal path both feed ProlinePayoutOdds and LLECollection,
' refresh every tab and end with ResetAutoUpdateTimer.
Partial Public Class frmParlayMaker
    Inherits System.Windows.Forms.Form

#Region " Menu Code "


    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' The name is cleared first so that the empty-name test below catches a dialog that
        ' returns without a chosen file.
        OpenFileDialog.FileName = ""
        Dim MyDialogResult As DialogResult = OpenFileDialog.ShowDialog
        ' Picking the file already loaded in the current tab does nothing, so the same file is not
        ' opened twice into that tab. Other tabs are not checked.
        If MyDialogResult = Windows.Forms.DialogResult.Cancel OrElse _
        OpenFileDialog.FileName = "" OrElse _
        OpenFileDialog.FileName = ProlineClass.FileName Then Return

        If Not IO.File.Exists(OpenFileDialog.FileName) Then Return

        ' The file opens with a five-line header: a date in MM-dd-yyyy form, a version, then
        ' province, lotto type and program number. The last three are trimmed because they become
        ' constructor arguments.
        Dim FileReader As New IO.StreamReader(OpenFileDialog.FileName)
        Dim FileDate, FileVersion, Province, LottoType, ProgramNumber As String
        Try
            FileDate = FileReader.ReadLine
            FileVersion = FileReader.ReadLine
            Province = FileReader.ReadLine.Trim
            LottoType = FileReader.ReadLine.Trim
            ProgramNumber = FileReader.ReadLine.Trim
        Finally
            ' The reader is closed in Finally, before any parsing, so the file is free again when
            ' OpenPlaysFile reads it below, even if a header read throws.
            FileReader.Close()
        End Try

        ' A header version below the minimum in this line ends the open quietly, with no message
        ' to the user.
        If New Version(FileVersion) < New Version("1.6.0.4") Then Return

        ' ParseExact needs the date line to match MM-dd-yyyy exactly; a different layout throws
        ' instead of returning.
        Dim Parsed_FileDate As Date = Date.ParseExact(FileDate, "MM-dd-yyyy", System.Globalization.CultureInfo.CurrentCulture)
        ' Compare is greater than zero only when today's date in EST is after the file date. A
        ' file dated yesterday is refused, while one dated today or later loads.
        If Date.Compare(MyTime.TimeNow.EST.Date, Parsed_FileDate) > 0 Then Return

        ' The header values build the tab, and then the same file is read a second time by
        ' OpenPlaysFile for the plays themselves.
        Dim NewTab As New ProlineClass(Province, LottoType, ProgramNumber)
        NewTab.OpenPlaysFile(OpenFileDialog.FileName)
        NewTab.RefreshPlaysPanel()
        NewTab.ParlaysListView.RefreshPanel()

        ' The collection is added to before the page, and in the same order, because mnuCloseTab
        ' finds a tab's class by the selected page index plus one.
        colProlineClasses.Add(NewTab)
        AddNewTabToTabControl(NewTab)
        ' Unlike CreateNewTab, the selection is not moved to the new page here; TabIndexChange is
        ' called with whatever page is still selected.
        TabIndexChange(TabControl.SelectedIndex)
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        ' The dialog starts on the current tab's file name. Cancel or an empty name saves nothing.
        SaveFileDialog.FileName = ProlineClass.FileName
        Dim MyDialogResult As DialogResult = SaveFileDialog.ShowDialog
        If MyDialogResult = Windows.Forms.DialogResult.Cancel OrElse SaveFileDialog.FileName = "" Then Return
        ProlineClass.SavePlaysFile(SaveFileDialog.FileName)
    End Sub

    Private Sub mnuAddNewTabProline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNewTabProline.Click
        CreateNewTab(My.Settings.DefaultProvince, "Proline")
    End Sub

    Private Sub mnuAddTabProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddTabWestProps.Click, mnuAddTabOntProps_0.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The Tag holds the province and lotto type separated by a comma. parts(1) needs at least
        ' one comma, otherwise the index is out of range.
        Dim parts() As String = Split(MenuItem.Tag, ",")

        CreateNewTab(parts(0), parts(1))
    End Sub

    Private Sub mnuAddNewTabPointSpread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNewTabPointSpread.Click
        CreateNewTab(My.Settings.DefaultProvince, "PointSpread")
    End Sub

    Private Sub mnuAddTabPointspread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddTabOntPointSpread_Cbb.Click, mnuAddTabOntPointSpread_Cfb.Click, mnuAddTabOntPointSpread_Mlb.Click, mnuAddTabOntPointSpread_Nfl.Click, mnuAddTabOntPointSpread_Nhl.Click, mnuAddTabWestPS_bb.Click, mnuAddTabWestPS_bkt.Click, mnuAddTabWestPS_ftb.Click, mnuAddTabWestPS_glf.Click, mnuAddTabWestPS_hky.Click, mnuAddTabOntProps_1.Click, mnuAddTabOntProps_2.Click, mnuAddTabOntProps_3.Click, mnuAddTabOntProps_4.Click, mnuAddTabOntProps_5.Click, mnuAddTabOntProps_6.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' MyRoutines.Split with a count of 3 must yield province, lotto type and program number in
        ' that order, since all three go straight to CreateNewTab.
        Dim parts() As String = MyRoutines.Split(MenuItem.Tag, ",", 3)

        CreateNewTab(parts(0), parts(1), parts(2))
    End Sub

    Private Sub mnuAddNewTabPointTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNewTabTotals.Click
        CreateNewTab(My.Settings.DefaultProvince, "Totals")
    End Sub

    ''' <summary>
    ''' The first OLG props entry is routed here and gets the default province with no program
    ''' number, unlike its numbered siblings, which read their Tag.
    ''' </summary>
    Private Sub mnuAddNewTabProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNewTabProps.Click, mnuAddNewTabProps_OLG_0.Click
        CreateNewTab(My.Settings.DefaultProvince, "Props")
    End Sub

    Private Sub mnuAddNewTabPoints_OLG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddNewTabPS_OLG_Cbb.Click, mnuAddNewTabPS_OLG_Cfb.Click, mnuAddNewTabPS_OLG_Mlb.Click, mnuAddNewTabPS_OLG_Nfl.Click, mnuAddNewTabPS_OLG_Nhl.Click, mnuAddNewTabPS_WCLC_bb.Click, mnuAddNewTabPS_WCLC_bkt.Click, mnuAddNewTabPS_WCLC_ftb.Click, mnuAddNewTabPS_WCLC_glf.Click, mnuAddNewTabPS_WCLC_hky.Click, mnuAddNewTabProps_OLG_1.Click, mnuAddNewTabProps_OLG_2.Click, mnuAddNewTabProps_OLG_3.Click, mnuAddNewTabProps_OLG_4.Click, mnuAddNewTabProps_OLG_5.Click, mnuAddNewTabProps_OLG_6.Click, mnuAddNewTabPS_OLG_Nba.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim parts() As String = MyRoutines.Split(MenuItem.Tag, ",", 3)

        CreateNewTab(parts(0), parts(1), parts(2))
    End Sub

    ''' <summary>
    ''' ProgramNumber defaults to an empty string for the menu entries that carry only a province
    ''' and lotto type.
    ''' </summary>
    Private Sub CreateNewTab(ByVal Province As String, ByVal LottoType As String, Optional ByVal ProgramNumber As String = "")
        Dim NewTab As New ProlineClass(Province, LottoType, ProgramNumber)
        NewTab.RefreshPlaysPanel()
        NewTab.ParlaysListView.RefreshPanel()

        colProlineClasses.Add(NewTab)
        AddNewTabToTabControl(NewTab)
        ' The new page is last in TabControl, so selecting Count minus one shows it.
        TabControl.SelectedIndex = TabControl.TabPages.Count - 1
    End Sub

    Private Sub mnuCloseTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseTab.Click
        ' With fewer than two tabs the command is ignored, so the form never closes its last tab.
        If colProlineClasses.Count < 2 Then Return

        ' The page is held before anything is removed, because removing it changes SelectedTab and
        ' SelectedIndex.
        Dim SelectedTabPage As TabPage = TabControl.SelectedTab

        ' The current tab's settings and plays are written out before its class is dropped from
        ' the collection.
        Me.ProlineClass.WriteDefaultSettingsFile()
        Me.ProlineClass.SavePlaysFile("")

        ' The collection position is the page index plus one. Page 0 maps to item 1, so both lists
        ' must stay in the same order.
        colProlineClasses.Remove(TabControl.SelectedIndex + 1)
        ' The tab name is released so that a later tab may take it again.
        TabNamesInUse.Remove(SelectedTabPage.Text)
        TabControl.TabPages.Remove(SelectedTabPage)
        ' After the page is removed, TabControl has moved its selection, and TabIndexChange is
        ' told the new index.
        TabIndexChange(TabControl.SelectedIndex)
    End Sub

    Private Sub mnuCloseOtherTabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseOtherTabs.Click
        If colProlineClasses.Count < 2 Then Return

        ' The current tab's class is kept aside because the collection is cleared next.
        Dim SaveProlineClass As ProlineClass = Me.ProlineClass

        ' Default settings are written for every tab, the kept one included, before the others are
        ' dropped.
        For Each item As ProlineClass In colProlineClasses
            item.WriteDefaultSettingsFile()
        Next

        colProlineClasses.Clear()
        colProlineClasses.Add(SaveProlineClass)
        TabControl.TabPages.Clear()

        ' All names are released and then only the kept tab is added back, so TabNamesInUse ends
        ' up holding just its entry, assuming AddNewTabToTabControl registers it.
        TabNamesInUse.Clear()
        AddNewTabToTabControl(SaveProlineClass)
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        ' Copy and Print both act only on the parlays of the current tab.
        Me.ProlineClass.Parlays.CopyParlayList()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Me.ProlineClass.Parlays.PrintParlayList()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuRenameTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenameTab.Click
        Dim diaRenameTab As New diaRenameTab(Me.ProlineClass.TabName)
        Dim diaResult As DialogResult = diaRenameTab.ShowDialog()

        If diaResult = Windows.Forms.DialogResult.OK Then
            Dim OldTabName As String = Me.ProlineClass.TabName
            ' The new name is trimmed, so a name differing only by surrounding spaces counts as
            ' unchanged.
            Dim NewTabName As String = diaRenameTab.txtTabName.Text.Trim

            If NewTabName = OldTabName Then Return

            Me.ProlineClass.TabName = NewTabName
            ' The old name is passed together with the value read back from TabName after the
            ' assignment, so TabNameChanged gets what the class actually stored.
            TabNameChanged(OldTabName, Me.ProlineClass.TabName)
        End If
    End Sub

    Private Sub mnuPlaysNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlaysNew.Click
        ' Only the plays list is cleared here; no panel refresh is called in this handler.
        Me.ProlineClass.Plays.Clear()
    End Sub

    Private Sub mnuPlaysRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlaysRefresh.Click
        Me.ProlineClass.RefreshPlaysPanel()
    End Sub

    Private Sub mnuParlaySize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParlaySize1.Click, mnuParlaySize2.Click, mnuParlaySize3.Click, mnuParlaySize4.Click, mnuParlaySize5.Click, mnuParlaySize6.Click, mnuParlaySize7.Click, mnuParlaySize8.Click, mnuParlaySize9.Click, mnuParlaySize10.Click, mnuParlaySize11.Click, mnuParlaySize12.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The check is flipped first, and the new state is then stored for this parlay size.
        MenuItem.Checked = Not MenuItem.Checked

        ' Val reads the leading number of the caption, so a caption of 12 sets the entry for
        ' 12-play parlays. A caption without a leading number gives 0.
        Me.ProlineClass.ParlaySizeByPlays(Val(MenuItem.Text)) = MenuItem.Checked
    End Sub

    Private Sub mnuCountLinkedPlaysAs1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCountLinkedPlaysAs1.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        MenuItem.Checked = Not MenuItem.Checked
        ' Clearing one of the two linked-play options forces the other on, so after either handler
        ' runs at least one is checked.
        If Not MenuItem.Checked Then mnuCountLinkedPlaysAs2.Checked = True

        ' In VB True converts to -1, so negating gives 1. Option 1 alone gives 1, option 2 alone
        ' gives 0 + 1 × 2 = 2, and both give 1 + 2 = 3.
        Me.ProlineClass.CountLinkedPlaysAs = -mnuCountLinkedPlaysAs1.Checked + -mnuCountLinkedPlaysAs2.Checked * 2
    End Sub

    Private Sub mnuCountLinkedPlaysAs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCountLinkedPlaysAs2.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        MenuItem.Checked = Not MenuItem.Checked
        ' This mirrors the option 1 handler with the roles swapped, so the pair never ends with
        ' both cleared.
        If Not MenuItem.Checked Then mnuCountLinkedPlaysAs1.Checked = True

        Me.ProlineClass.CountLinkedPlaysAs = -mnuCountLinkedPlaysAs1.Checked + -mnuCountLinkedPlaysAs2.Checked * 2
    End Sub

    Private Sub mnuAllowSideTotalMix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllowSideTotalMix.Click
        mnuAllowSideTotalMix.Checked = Not mnuAllowSideTotalMix.Checked
        Me.ProlineClass.AllowSideTotalMix = mnuAllowSideTotalMix.Checked
    End Sub

    Private Sub mnuCorrectBetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCorrectBetSize.Click
        mnuCorrectBetSize.Checked = Not mnuCorrectBetSize.Checked
        Me.ProlineClass.CorrectBetSizes = mnuCorrectBetSize.Checked
    End Sub

    Private Sub mnuSkipFirstLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSkipFirstLine.Click
        ' Here the print setting is flipped first and the check mark copies it, so the menu shows
        ' the stored value even if the two had drifted apart.
        Me.ProlineClass.PrintControl.SkipFirstLine = Not Me.ProlineClass.PrintControl.SkipFirstLine
        mnuSkipFirstLine.Checked = Me.ProlineClass.PrintControl.SkipFirstLine
    End Sub

    Private Sub mnuRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintRandom.Click
        ' The order is the same as for SkipFirstLine: the setting is toggled first and the check
        ' mark copied from it.
        Me.ProlineClass.PrintControl.TicketPrintRandom = Not Me.ProlineClass.PrintControl.TicketPrintRandom
        mnuPrintRandom.Checked = Me.ProlineClass.PrintControl.TicketPrintRandom
    End Sub

    Private Sub mnuIxvoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProlinePlayer.Click
        Process.Start("http://www.parlayhelp.example/")
    End Sub

    Private Sub mnuWebSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebSupport.Click
        Process.Start("http://www.parlayhelp.example/Downloads/ParlayMaker/ProlineParlayMaker.htm")
    End Sub

    Private Sub mnuBugReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBugReport.Click
        Process.Start("mailto:support@parlayhelp.example")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim AboutBox As New AboutBox1
        AboutBox.ShowDialog()
    End Sub

    Private Sub mnuWhatsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsNew.Click
        Dim LastChanges As New WhatsNew
        LastChanges.ShowDialog()
    End Sub

#Region "Payoutodds/Download"

    Private Sub mnuAutoFillPayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoFillPayouts.Click
        mnuAutoFillPayouts.Checked = Not mnuAutoFillPayouts.Checked
        ' The auto-fill and auto-download choices are saved in My.Settings, so they are shared by
        ' all tabs rather than kept per tab.
        My.Settings.AutoFillPayouts = mnuAutoFillPayouts.Checked
    End Sub

    Private Sub mnuAutoFillWinProbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoFillWinProbs.Click
        mnuAutoFillWinProbs.Checked = Not mnuAutoFillWinProbs.Checked
        My.Settings.AutoFillWinProbs = mnuAutoFillWinProbs.Checked
    End Sub

    Private Sub mnuAutoDownloadOdds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoDownloadOdds.Click
        mnuAutoDownloadOdds.Checked = Not mnuAutoDownloadOdds.Checked
        My.Settings.AutoOddsDownload = mnuAutoDownloadOdds.Checked
        ' Checking the option starts the timer at once, and clearing it stops the timer.
        timerAutoOddsUpdate.Enabled = mnuAutoDownloadOdds.Checked
    End Sub

    Public Sub mnuDownloadOdds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDownloadOdds.Click
        ' The timer is stopped first so that no tick starts another download while this one runs.
        ' It is handed back to ResetAutoUpdateTimer at the end.
        timerAutoOddsUpdate.Enabled = False

        ' Basic users return here with the timer already off and the cursor unchanged.
        If UserAccessLevel = AccessLevels.Basic Then Return

        Me.Cursor = Cursors.WaitCursor
        timerFlashStatusPanel.Enabled = True

        ' The check time is recorded before the download starts, so it is set even when the
        ' download fails.
        ProlinePayoutOdds.LastCheckedLocal = Now
        Me.ProlineClass.staStatusReport.Text = "Connecting to parlayhelp.example ........"
        Pause(6)

        Dim ErrorMessage As String = ""
        Dim DownloadedText As String = ""
        Dim DownloadFile As String = IO.Path.Combine(IxvoToDirectory, "Payodds.tmp")
        Try
            ' The arguments show the progress dialog, wait 5000 ms and overwrite an older temp
            ' file. ThrowException makes a cancel in that dialog throw, which lands in the Catch.
            My.Computer.Network.DownloadFile(PayoutOddsUrl, DownloadFile, PayoutOddsUserName, PayoutOddsPassword, _
                                             True, 5000, True, FileIO.UICancelOption.ThrowException)
            DownloadedText = My.Computer.FileSystem.ReadAllText(DownloadFile)
        Catch ex As Exception
            ErrorMessage = "Download from ixvoto failed"
            Dim DownloadError As String = "PayoutOdds Download Error = " & ex.Message & vbNewLine
            ' Only the first failure is appended to the error log; the retry below records none.
            My.Computer.FileSystem.WriteAllText(ErrorLogFile, DownloadError, True)
        Finally
            ' The temp file is deleted whether or not the read worked, because the text is already
            ' held in memory.
            If IO.File.Exists(DownloadFile) Then IO.File.Delete(DownloadFile)
        End Try
        ' A download that succeeds but gives empty text is treated as a failure.
        If DownloadedText.Length = 0 Then ErrorMessage = "Download from ixvoto failed"

        ' if download error try again in 3 seconds
        If ErrorMessage <> "" Then
            ' The message is cleared so that only the retry's outcome decides what follows. There
            ' is one retry, not a loop.
            ErrorMessage = ""
            Me.ProlineClass.staStatusReport.Text = "Connection failed - retrying ......."
            Pause(3)

            Me.ProlineClass.staStatusReport.Text = "Connecting to parlayhelp.example ........"
            Pause(3)
            Try
                My.Computer.Network.DownloadFile(PayoutOddsUrl, DownloadFile, PayoutOddsUserName, PayoutOddsPassword, _
                                                 True, 5000, True, FileIO.UICancelOption.ThrowException)
                DownloadedText = My.Computer.FileSystem.ReadAllText(DownloadFile)
            Catch ex As Exception
                ErrorMessage = "Download from ixvoto failed"
            Finally
                If IO.File.Exists(DownloadFile) Then IO.File.Delete(DownloadFile)
            End Try
            If DownloadedText.Length = 0 Then ErrorMessage = "Download from ixvoto failed"
        End If

        ' The text must contain today's date, taken from local Now in MM-dd-yyyy form, or it is
        ' taken to be an older set of lines and rejected.
        If ErrorMessage = "" AndAlso Not DownloadedText.Contains(Format(Now.Date, "MM-dd-yyyy")) Then
            ErrorMessage = "Today's lines are not yet available"
        End If

        If ErrorMessage = "" Then
            Me.ProlineClass.staStatusReport.Text = "Updating payout odds file ........"
            ' The raw text is saved to PayoutOddsFile before it is split, overwriting the old
            ' file. DownloadOddsFromFile reads this same file later.
            My.Computer.FileSystem.WriteAllText(PayoutOddsFile, DownloadedText, False)

            Dim PayoutOddsString As String = ""
            Dim LleString As String = ""
            Dim separator As String = "[LLE LISTS]" & vbNewLine
            ' Text after the [LLE LISTS] line goes to the LLE lists and the rest is payout odds.
            ' Without that line the whole text is odds, and UpdateLleLists gets an empty string.
            If DownloadedText.Contains(separator) Then
                PayoutOddsString = MyRoutines.PartBefore(DownloadedText, separator)
                LleString = MyRoutines.PartAfter(DownloadedText, separator)
            Else
                PayoutOddsString = DownloadedText
            End If

            ProlinePayoutOdds.SetPayoutOdds(PayoutOddsString)
            LLECollection.UpdateLleLists(LleString)
        Else
            Me.ProlineClass.staStatusReport.Text = ErrorMessage
        End If
        ' The pause keeps the last status message visible before the tabs overwrite it.
        Pause(3)

        If ErrorMessage = "" Then
            ' Tabs are refreshed only after a good download, so a failure leaves every tab on its
            ' old values.
            For Each item As ProlineClass In colProlineClasses
                item.Plays.RefreshValues()
                item.RefreshLleList()
                item.staStatusReport.Text = ProlinePayoutOdds.LastUpdateStatus
            Next item
        End If

        timerFlashStatusPanel.Enabled = False
        ' The flashing timer is stopped first and then the panel color is set back, so the flash
        ' cannot leave the panel in another color.
        Me.ProlineClass.staStatusReport.BackColor = Color.NavajoWhite

        ResetAutoUpdateTimer()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub timerAutoOddsUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerAutoOddsUpdate.Tick
        ' For Basic users the timer is stopped before the message box, so the message shows once
        ' instead of on every tick.
        If UserAccessLevel = AccessLevels.Basic Then
            timerAutoOddsUpdate.Enabled = False
            MessageBox.Show("Sorry this feature is only available for registered users", "Download Odds", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        AutoOddsUpdate()
    End Sub

    Public Sub AutoOddsUpdate()
        ' If auto download is unchecked, the timer stays off, because only
        ' mnuDownloadOdds_Click turns it back on.
        timerAutoOddsUpdate.Enabled = False
        ' The download handler sets its own cursors, so this wait cursor mainly covers the case
        ' where auto download is unchecked.
        Me.Cursor = Cursors.WaitCursor

        If mnuAutoDownloadOdds.Checked Then mnuDownloadOdds_Click(Nothing, Nothing)

        Me.Cursor = Cursors.Default
    End Sub

    Public Sub DownloadOddsFromFile()
        ' As in the network download, the timer is stopped during the load and is re-armed by
        ' ResetAutoUpdateTimer at the end.
        timerAutoOddsUpdate.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        If My.Computer.FileSystem.FileExists(PayoutOddsFile) Then
            Dim PayOddsText As String = My.Computer.FileSystem.ReadAllText(PayoutOddsFile)
            ' The first line of the saved file is its timestamp, written in MM-dd-yyyy HH:mm form
            ' at the top of the downloaded text.
            Dim FileDateString As String = MyRoutines.PartBefore(PayOddsText, vbNewLine)

            Dim FileDate As Date
            Try
                FileDate = Date.ParseExact(FileDateString.Trim, "MM-dd-yyyy HH:mm", System.Globalization.CultureInfo.CurrentCulture)
            Catch ex As Exception
                ' A first line that cannot be parsed becomes MinValue, which never equals today,
                ' so the file is then ignored instead of raising an error.
                FileDate = Date.MinValue
            End Try

            ' Only a file from today is loaded; an older one leaves the current odds in place.
            If FileDate.Date = Now.Date Then
                Dim PayOdds As String = ""
                Dim Lle As String = ""

                Dim LleSeparator As String = "[LLE LISTS]" & vbNewLine
                If PayOddsText.Contains(LleSeparator) Then
                    PayOdds = MyRoutines.PartBefore(PayOddsText, LleSeparator)
                    Lle = MyRoutines.PartAfter(PayOddsText, LleSeparator)
                Else
                    PayOdds = PayOddsText
                End If

                ProlinePayoutOdds.SetPayoutOdds(PayOdds)
                LLECollection.UpdateLleLists(Lle)
            End If
        End If

        ' The tabs are refreshed even when nothing was loaded, so each status line still shows
        ' ProlinePayoutOdds.LastUpdateStatus.
        For Each item As ProlineClass In colProlineClasses
            item.Plays.RefreshValues()
            item.RefreshLleList()
            item.staStatusReport.Text = ProlinePayoutOdds.LastUpdateStatus
        Next item

        ResetAutoUpdateTimer()
        Me.Cursor = Cursors.Default
    End Sub


#End Region

#Region "Register"

    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        ' Show with Me as owner opens the form without blocking this one and keeps it above the
        ' main window.
        RegisterForm.Show(Me)
    End Sub

#End Region

#Region "Options"

    Private Sub mnuOptionsDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsDate.Click
        mnuOptionsDate.Checked = Not mnuOptionsDate.Checked
        ' The Options print-column flags only set a value on the current tab; nothing is redrawn
        ' here.
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.GameDate = mnuOptionsDate.Checked
    End Sub

    Private Sub mnuOptionsTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsTime.Click
        mnuOptionsTime.Checked = Not mnuOptionsTime.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.GameTime = mnuOptionsTime.Checked
    End Sub

    Private Sub mnuOptionsPayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPayout.Click
        mnuOptionsPayout.Checked = Not mnuOptionsPayout.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Payout = mnuOptionsPayout.Checked
    End Sub

    Private Sub mnuOptionsPayAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPayAverage.Click
        mnuOptionsPayAverage.Checked = Not mnuOptionsPayAverage.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.PayAverage = mnuOptionsPayAverage.Checked
    End Sub

    Private Sub mnuOptionsWinProb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsWinProb.Click
        mnuOptionsWinProb.Checked = Not mnuOptionsWinProb.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.WinProb = mnuOptionsWinProb.Checked
    End Sub

    Private Sub mnuOptionsEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsEdge.Click
        mnuOptionsEdge.Checked = Not mnuOptionsEdge.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Edge = mnuOptionsEdge.Checked
    End Sub

    Private Sub mnuOptionsBetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsBetSize.Click
        mnuOptionsBetSize.Checked = Not mnuOptionsBetSize.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.BetSize = mnuOptionsBetSize.Checked
    End Sub

    Private Sub mnuOptionsBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsBox.Click
        mnuOptionsBox.Checked = Not mnuOptionsBox.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Box = mnuOptionsBox.Checked
    End Sub

    Private Sub mnuOptionsExpectedWin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsExpectedWin.Click
        mnuOptionsExpectedWin.Checked = Not mnuOptionsExpectedWin.Checked
        Me.ProlineClass.ParlaysListView.PrintColumnDisplay.ExpectedWin = mnuOptionsExpectedWin.Checked
    End Sub

    Private Sub mnuLdoBetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoBetSize.Click
        mnuLdoBetSize.Checked = Not mnuLdoBetSize.Checked
        ' The panel-column toggles change which columns the list view shows, so the columns are
        ' rebuilt before the panel is refilled.
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.BetSize = mnuLdoBetSize.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoBox.Click
        mnuLdoBox.Checked = Not mnuLdoBox.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Box = mnuLdoBox.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoPayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoPayout.Click
        mnuLdoPayout.Checked = Not mnuLdoPayout.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Payout = mnuLdoPayout.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoPayAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoPayAverage.Click
        mnuLdoPayAverage.Checked = Not mnuLdoPayAverage.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.PayAverage = mnuLdoPayAverage.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoWinProb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoWinProb.Click
        mnuLdoWinProb.Checked = Not mnuLdoWinProb.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.WinProb = mnuLdoWinProb.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoEdge.Click
        mnuLdoEdge.Checked = Not mnuLdoEdge.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Edge = mnuLdoEdge.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

    Private Sub mnuLdoExpectedWin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLdoExpectedWin.Click
        mnuLdoExpectedWin.Checked = Not mnuLdoExpectedWin.Checked
        Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.ExpectedWin = mnuLdoExpectedWin.Checked
        Me.ProlineClass.ParlaysListView.ResetListViewColumns()
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

#End Region

#Region " Plays Options "

    Private Sub mnuSortNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortNow.Click
        ' The sort runs on the current tab's plays, and the panel is redrawn so the new order
        ' shows.
        Me.ProlineClass.Sort()
        Me.ProlineClass.RefreshPlaysPanel()
    End Sub

    Private Sub mnuSortByTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortByTime.Click, mnuSortByNumber.Click, mnuSortByEdge.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The three sort choices act like radio buttons: all are cleared and the clicked one is
        ' checked. Its Tag becomes the sort method, but nothing is sorted until Sort Now.
        mnuSortByTime.Checked = False
        mnuSortByNumber.Checked = False
        mnuSortByEdge.Checked = False
        MenuItem.Checked = True
        PlaysSortMethod = MenuItem.Tag
    End Sub

    Private Sub mnuClearListFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearListFirst.Click
        mnuClearListFirst.Checked = Not mnuClearListFirst.Checked
        ' The Gpl options are saved in My.Settings, not in a tab's ProlineClass, so every tab sees
        ' them.
        My.Settings.GplClearFirst = mnuClearListFirst.Checked
    End Sub

    Private Sub mnuTodayAsKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTodayAsKey.Click
        mnuTodayAsKey.Checked = Not mnuTodayAsKey.Checked
        My.Settings.GplSetTodayAsKey = mnuTodayAsKey.Checked
    End Sub

    Private Sub mnuSetNegativeEvAsFiller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetNegativeEvAsFiller.Click
        mnuSetNegativeEvAsFiller.Checked = Not mnuSetNegativeEvAsFiller.Checked
        My.Settings.GplSetNegativeEvAsFiller = mnuSetNegativeEvAsFiller.Checked
    End Sub

    Private Sub mnuResetTimeFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetTimeFirst.Click
        mnuResetTimeFirst.Checked = Not mnuResetTimeFirst.Checked
        My.Settings.GplResetTimeFirst = mnuResetTimeFirst.Checked
    End Sub

    Private Sub mnuRemoveStartedGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveStartedGames.Click
        mnuRemoveStartedGames.Checked = Not mnuRemoveStartedGames.Checked
        My.Settings.GplRemoveStartedGames = mnuRemoveStartedGames.Checked
    End Sub

    Private Sub mnuExcludeWeakPluses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExcludeWeakPluses.Click
        mnuExcludeWeakPluses.Checked = Not mnuExcludeWeakPluses.Checked
        My.Settings.GplExcludeWeakPluses = mnuExcludeWeakPluses.Checked
    End Sub

    Private Sub mnuExcludePlpSportsbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExcludePlpSportsbook.Click
        mnuExcludePlpSportsbook.Checked = Not mnuExcludePlpSportsbook.Checked
        My.Settings.GplExcludePlpSportsbook = mnuExcludePlpSportsbook.Checked
    End Sub

    Private Sub mnuExcludeTeamPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExcludeTeamPlayer.Click
        mnuExcludeTeamPlayer.Checked = Not mnuExcludeTeamPlayer.Checked
        My.Settings.GplExcludeTeamPlayer = mnuExcludeTeamPlayer.Checked
    End Sub

#End Region

#Region " Parlay List Options "

    Private Sub mnuParlaySortDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParSortDateTime.Click, mnuParSortSize.Click, mnuParSortGameNumbers.Click, mnuParSortWager.Click, mnuParSortPayout.Click, mnuParSortWinProb.Click, mnuParSortEdge.Click, mnuParSortExWin.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The same radio-button pattern as the plays sort: every parlay sort entry is cleared, the
        ' clicked one is checked, and its Tag becomes the default.
        mnuParSortDateTime.Checked = False
        mnuParSortEdge.Checked = False
        mnuParSortExWin.Checked = False
        mnuParSortGameNumbers.Checked = False
        mnuParSortPayout.Checked = False
        mnuParSortSize.Checked = False
        mnuParSortWager.Checked = False
        mnuParSortWinProb.Checked = False
        MenuItem.Checked = True

        ParlaysSortDefault = MenuItem.Tag
    End Sub

    Private Sub mnuParlaysSortNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParlaysSortNow.Click
        ' The current tab's parlays are sorted by MainPage.ParlaysSortDefault and the list view is
        ' redrawn.
        Me.ProlineClass.Parlays.Sort(MainPage.ParlaysSortDefault)
        Me.ProlineClass.ParlaysListView.RefreshPanel()
    End Sub

#End Region

#Region " Print Menu What Gets Printed and Print Max "

    Private Sub mnuResetprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetprint.Click
        Me.ProlineClass.PrintControl.ResetPrintList(Nothing, Nothing)
    End Sub

    Private Sub mnuPrintMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint100Max.Click, mnuPrint300Max.Click, mnuPrint600Max.Click, mnuPrint999Max.Click, mnuPrint2000Max.Click, mnuPrint3000Max.Click, mnuPrintNoMax.Click
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Val takes the leading number of the caption, so a caption starting with 300 gives 300. A
        ' caption without a leading number gives 0, which the reset below shows as no maximum.
        Me.ProlineClass.PrintControl.MaxTicketPayout = Val(MenuItem.Text)
        mnuPrintMax_Reset()
    End Sub

    ''' <summary>
    ''' The checks are rebuilt from the stored maximum rather than from the clicked item, so they
    ''' match whatever value the current tab holds.
    ''' </summary>
    Public Sub mnuPrintMax_Reset()
        mnuPrint100Max.Checked = False
        mnuPrint300Max.Checked = False
        mnuPrint600Max.Checked = False
        mnuPrint999Max.Checked = False
        mnuPrint2000Max.Checked = False
        mnuPrint3000Max.Checked = False
        mnuPrintNoMax.Checked = False
        Select Case Me.ProlineClass.PrintControl.MaxTicketPayout
            Case 100 : mnuPrint100Max.Checked = True
            Case 300 : mnuPrint300Max.Checked = True
            Case 600 : mnuPrint600Max.Checked = True
            Case 999 : mnuPrint999Max.Checked = True
            Case 2000 : mnuPrint2000Max.Checked = True
            Case 3000 : mnuPrint3000Max.Checked = True
            ' Any value other than the six listed, 0 included, lights the no-maximum entry.
            Case Else : mnuPrintNoMax.Checked = True
        End Select
    End Sub

#End Region

#End Region

End Class
