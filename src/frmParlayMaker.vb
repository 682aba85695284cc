' Hosts the main window, which shows one tab per ProlineClass and restores window, menu and sort
' settings from My.Settings on load, then writes them back on close. Load reads the saved
' ParlayClasses list, reopens the same-day plays file behind each entry, and wraps every restored
' class in its own tab. TabIndexChange copies the selected class into oProlineClass and rebuilds
' the menus from that class's province and lottery type. On closing, each class saves its files
' and the list is written again with today's date, so the next load can discard files left from an
' earlier day.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Linq
Imports Microsoft.VisualBasic


Partial Public Class frmParlayMaker

    Inherits Form
#Region " Declares "

    Friend WithEvents mnuAddNewTabProps_OLG_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveStartedGames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResetTimeFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Nba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem

#End Region


#Region " Load Form "
    ''' <summary>
    ''' Holds the class of the selected tab, and TabIndexChange swaps it on every tab switch;
    ''' because it is WithEvents, TabNameChanged fires only for the class in this field at that
    ''' moment.
    ''' </summary>
    Private WithEvents oProlineClass As ProlineClass
    Private Sub frmParlayMaker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' MainPage.Main runs before anything else here, because the steps below read MainPage
        ' values such as ErrorLogFile, UserAccessLevel and the collections.
        MainPage.Main()

        Try
            Me.Location = My.Settings.FormLocation
            ' A saved size smaller than MinimumSize in either dimension is replaced by the minimum
            ' size; for example a saved width under the minimum width also discards the saved
            ' height.
            If My.Settings.FormSize.Width >= Me.MinimumSize.Width AndAlso My.Settings.FormSize.Height >= Me.MinimumSize.Height Then
                Me.Size = My.Settings.FormSize
            Else
                Me.Size = New Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
            End If
            If My.Settings.IsMaximized Then
                Me.WindowState = FormWindowState.Maximized
            End If


        Catch ex As Exception
            ' If reading the saved window settings fails, the form falls back to the top-left
            ' corner at minimum size, and a line is appended to the error log because the third
            ' argument is True.
            Me.Location = New Point(0, 0)
            Me.Size = New Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
            My.Computer.FileSystem.WriteAllText(MainPage.ErrorLogFile, "        Window settings - error getting saved settings - using defaults" + vbCrLf, True)
        End Try

        ' Removes the designer's tab pages, so the only tabs left are the ones built from restored
        ' classes in InitializeParlayClasses.
        TabControl.Controls.Clear() '20SEP09

        txtBankroll.Text = My.Settings.Bankroll
        txtBankrollAdjust.Text = My.Settings.BankrollAdjust


        mnuUseLongTabNames.Checked = My.Settings.UseLongTabNames '4MAY10
        mnuAutoFillPayouts.Checked = My.Settings.AutoFillPayouts '23APR11 Address issues with automatic payouts
        mnuDownloadOddsOnStart.Checked = My.Settings.DownloadOddsOnStart '18Aug2011 -add new odds downloadcheck... if files too old or not found

        ' Basic users lose the Tools, Options and play-list menus, while Registered and Premium
        ' users have their saved option ticks restored; any other level gets neither branch.
        If MainPage.UserAccessLevel = MainPage.AccessLevels.Basic Then '10JAN12
            mnuTools.Visible = False
            mnuOptions.Visible = False
            mnuGeneratePlayList.Visible = False '15May2012
        ElseIf MainPage.UserAccessLevel = MainPage.AccessLevels.Registered Or MainPage.UserAccessLevel = MainPage.AccessLevels.Premium Then
            mnuAutoDownloadOdds.Checked = My.Settings.AutoOddsDownload '27FEB -12
            mnuAutoFillWinProbs.Checked = My.Settings.AutoFillWinProbs '6OCT11
            mnuTodayAsKey.Checked = My.Settings.GplSetTodayAsKey '15May2012
            mnuSetNegativeEvAsFiller.Checked = My.Settings.GplSetNegativeEvAsFiller '18May2012
            mnuResetTimeFirst.Checked = My.Settings.GplResetTimeFirst '20MAY12
            mnuRemoveStartedGames.Checked = My.Settings.GplRemoveStartedGames '20MAY12
            mnuClearListFirst.Checked = My.Settings.GplClearFirst '20May2012
            mnuExcludeWeakPluses.Checked = My.Settings.GplExcludeWeakPluses  '20MAY12

            mnuExcludePlpSportsbook.Checked = My.Settings.GplExcludePlpSportsbook '23FEB14
            mnuExcludeTeamPlayer.Checked = My.Settings.GplExcludeTeamPlayer '23FEB14
        End If

        ' The five add-tab menus are hidden first, and the province checks below turn back on only
        ' the ones for that province; Ontario and Atlantic also hide the Totals add menu.
        mnuAddNewTabPointSpread.Visible = False
        mnuAddNewTabPS_WCLC.Visible = False
        mnuAddNewTabPS_OLG.Visible = False
        mnuAddNewTabProps.Visible = False
        mnuAddNewTabProps_OLG.Visible = False
        If My.Settings.DefaultProvince = "Ontario" Then '5SEP09
            mnuAddNewTabPS_OLG.Visible = True
            mnuAddNewTabProps_OLG.Visible = True
            mnuAddNewTabTotals.Visible = False
        End If
        If My.Settings.DefaultProvince = "Atlantic" Then '2OCT09
            mnuAddNewTabTotals.Visible = False
        End If
        If My.Settings.DefaultProvince = "Western" Then '14DEC09
            mnuAddNewTabPS_WCLC.Visible = True
            mnuAddNewTabProps.Visible = True
        End If
        If My.Settings.DefaultProvince = "BritishColumbia" Then '4Apr2013
            mnuAddNewTabPointSpread.Visible = True '4APR13
        End If


        mnuAutoSort.Checked = My.Settings.PlaysAutoSort
        MainPage.PlaysSortMethod = My.Settings.PlaysSortMethod  '15APR09
        ' Any stored play sort other than ByEdge or ByNumber ticks Sort by Time.
        If MainPage.PlaysSortMethod = MainPage.PlaysSortOptions.ByEdge Then
            mnuSortByEdge.Checked = True
        ElseIf MainPage.PlaysSortMethod = MainPage.PlaysSortOptions.ByNumber Then
            mnuSortByNumber.Checked = True
        Else
            mnuSortByTime.Checked = True
        End If

        mnuParlayAutoSort.Checked = My.Settings.ParlaysAutoSort
        MainPage.ParlaysSortDefault = My.Settings.ParlaysSortMethod
        ' If the stored parlay sort matches none of these options, no parlay sort menu is ticked.
        If MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.StartTime Then
            mnuParSortDateTime.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.ParlaySize Then '15APR09
            mnuParSortSize.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.Description Then
            mnuParSortGameNumbers.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.Wager Then '18APR09
            mnuParSortWager.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.Payout Then
            mnuParSortPayout.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.WinProb Then
            mnuParSortWinProb.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.Edge Then
            mnuParSortEdge.Checked = True
        ElseIf MainPage.ParlaysSortDefault = ParlaysCollection.SortOptions.ExpectedWin Then
            mnuParSortExWin.Checked = True
        End If

        ' Read here is paired with LLECollection.Save in FormClosing.
        MainPage.LLECollection.Read() '13MAY10

        ' Runs last, because building the tabs calls TabIndexChange, which reads the menu state
        ' set above.
        InitializeParlayClasses()

    End Sub

#End Region

    Private Sub frmParlayMaker_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim CurrentVersion As String

        ' An expired program only shows the message and closes, so none of the download, dialog or
        ' timer setup below runs.
        If MainPage.ProgramHasExpired = True Then
            MessageBox.Show("This version is no longer supported" + vbCrLf + "For an upgrade go to www.parlaysupport.example", "www.parlaysupport.example", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else

            CurrentVersion = My.Application.Info.Version.ToString
            If New Version(CurrentVersion) > New Version(My.Settings.LastVersionRun) Then '15APR09
                Me.Show()
                mnuWhatsNew_Click(Nothing, Nothing) '11MAR09
                My.Settings.LastVersionRun = CurrentVersion
            End If

            ' Loads the stored odds first; the block below then decides whether a fresh download
            ' also runs.
            DownloadOddsFromFile()

            If (MainPage.UserAccessLevel = MainPage.AccessLevels.Registered Or MainPage.UserAccessLevel = MainPage.AccessLevels.Premium) AndAlso My.Settings.DownloadOddsOnStart Then '18Aug2011 -add new odds downloadcheck... if files too old or not found
                ' Only Registered or Premium users who enabled download-on-start get a download,
                ' and only when the payout odds are more than 15 minutes old in EST; for example
                ' odds updated 20 minutes ago trigger a download, and odds updated 10 minutes ago
                ' do not.
                If (MyTime.TimeNow.EST - MainPage.ProlinePayoutOdds.LastUpdateEST).TotalMinutes > 15 Then  '29AUG2011
                    mnuDownloadOdds_Click(Nothing, Nothing)
                End If
            End If

            ' Both file dialogs start in the player directory.
            OpenFileDialog.InitialDirectory = MainPage.ProlinePlayerDirectory
            SaveFileDialog.InitialDirectory = MainPage.ProlinePlayerDirectory

            ResetAutoUpdateTimer() '17MAR09

        End If

    End Sub

#Region " Initialize "

    ''' <summary>
    ''' Rebuilds the tabs from My.Settings.ParlayClasses, which holds one comma-separated line per
    ''' tab: province, lottery type, program number, plays file path and save date, written by
    ''' FormClosing. The first three fields go to the ProlineClass constructor.
    ''' </summary>
    Private Sub InitializeParlayClasses()

        'Create Proline ticket class for Storage of data in each tab.
        '20AUG11
        Dim DefaultSettings As System.Collections.Specialized.StringCollection

        DefaultSettings = My.Settings.ParlayClasses
        If Not IsNothing(DefaultSettings) Then
            For Each strLine As String In DefaultSettings
                ' Any exception while restoring one line, such as too few fields or a date CDate
                ' cannot parse, skips only that entry.
                Try
                    Dim Settings As String()

                    Settings = strLine.Split(","c)
                    ' Entries whose plays file no longer exists are dropped without creating a
                    ' tab.
                    If My.Computer.FileSystem.FileExists(Settings(3)) Then
                        ' Date.Compare returns a positive value when today's EST date is later
                        ' than the saved date. A file saved yesterday is therefore deleted and
                        ' skipped, so only plays saved today are reopened.
                        If Date.Compare(MyTime.TimeNow.EST.Date, CDate(Settings(4)).Date) > 0 Then '20AUG11
                            'Not the same date. Delete the file It is older.
                            My.Computer.FileSystem.DeleteFile(Settings(3))
                            Continue For
                        End If

                        Dim ParlayClassTemp As New ProlineClass(Settings(0), Settings(1), Settings(2))
                        Dim FileName As String
                        FileName = System.IO.Path.GetFileNameWithoutExtension(Settings(3))

                        ' The tab name comes from the file name with underscores turned into
                        ' spaces, e.g. "My_Tab.xyz" becomes "My Tab"; an empty name leaves the
                        ' name set by the constructor.
                        If FileName <> "" Then '17Aug2011 Just in case
                            ParlayClassTemp.TabName = FileName.Replace("_", " ")
                        End If

                        ParlayClassTemp.OpenPlaysFile(Settings(3))

                        ParlayClassTemp.RefreshPlaysPanel() '17NOV10
                        ParlayClassTemp.ParlaysListView.RefreshPanel()

                        ' Adds with no key and no position, so the classes keep the order of the
                        ' saved lines, and that order becomes the tab order below.
                        colProlineClasses.Add(ParlayClassTemp, Nothing, Nothing, Nothing)
                    End If
                Catch ex As Exception
                End Try
            Next
        End If

        ' When nothing was restored, one new tab is created for the default province, which is set
        ' to Ontario if the stored value is empty.
        If colProlineClasses.Count > 0 Then
            For Each ParlayClass As ProlineClass In colProlineClasses
                AddNewTabToTabControl(ParlayClass)
            Next

        Else
            If IsNothing(My.Settings.DefaultProvince) OrElse My.Settings.DefaultProvince.Trim = "" Then My.Settings.DefaultProvince = "Ontario"

            CreateNewTab(My.Settings.DefaultProvince, "Proline", "")

        End If

        ' Makes the first tab the current class and sets up the menus for it.
        TabIndexChange(0)

    End Sub

#End Region

#Region " Exit Form "

    Private Sub frmParlayMaker_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim strMessage As String
        Dim ProlineClassTemp As ProlineClass
        Dim DefaultSettings As New Specialized.StringCollection()

        ' Saves the settings shown on the form, including the bankroll text as typed.
        My.Settings.Bankroll = txtBankroll.Text
        My.Settings.BankrollAdjust = txtBankrollAdjust.Text
        My.Settings.UseLongTabNames = mnuUseLongTabNames.Checked
        My.Settings.DownloadOddsOnStart = mnuDownloadOddsOnStart.Checked

        ' The province of the first tab, at collection position 1, becomes the default province
        ' for the next start.
        ProlineClassTemp = colProlineClasses(1)
        My.Settings.DefaultProvince = ProlineClassTemp.Province

        ' Each class writes its settings and plays file, and the line saved for it ends with
        ' today's EST date; on the next load that date decides whether the file is kept or
        ' deleted.
        For Each ParlayClass As ProlineClass In colProlineClasses
            ParlayClass.WriteDefaultSettingsFile()  '20Aug2011 should always be up to date - No issue if changed mid day
            ParlayClass.SavePlaysFile("") '20Aug2011 Always update to todays file
            DefaultSettings.Add(ParlayClass.Province & "," & ParlayClass.LotteryType & "," & ParlayClass.ProgramNumber & "," & ParlayClass.FileName & "," & MyTime.TimeNow.EST.Date)
        Next
        My.Settings.ParlayClasses = DefaultSettings


        My.Settings.PlaysAutoSort = mnuAutoSort.Checked
        My.Settings.PlaysSortMethod = MainPage.PlaysSortMethod '15APR09
        My.Settings.ParlaysAutoSort = mnuParlayAutoSort.Checked
        My.Settings.ParlaysSortMethod = MainPage.ParlaysSortDefault '17May09
        My.Settings.LastVersionRun = My.Application.Info.Version.ToString
        '5APR09

        MainPage.PrintersAlign.Save()
        MainPage.LLECollection.Save()

        ' The maximized flag is recorded first, and the form is then set to Normal so that
        ' Location and Size store the normal window bounds rather than the maximized ones.
        My.Settings.IsMaximized = (WindowState = FormWindowState.Maximized)
        Me.WindowState = FormWindowState.Normal
        My.Settings.FormLocation = Me.Location
        My.Settings.FormSize = Me.Size

        ' Appends a shutdown line to the error log: the EST time as HH:mm, four spaces, the padded
        ' label and the close reason, followed by a blank line.
        strMessage = Format(MyTime.TimeNow.EST, "HH:mm") + Space(4) + "Program shutdown".PadRight(20) + e.CloseReason.ToString + vbCrLf + vbCrLf
        My.Computer.FileSystem.WriteAllText(MainPage.ErrorLogFile, strMessage, True)

    End Sub

#End Region

    ''' <summary>
    ''' Wraps the class control in a new TabPage titled with its tab name and registers that name in
    ''' TabNamesInUse, suspending layout while the page is added.
    ''' </summary>
    Private Sub AddNewTabToTabControl(ByVal ParlayClass As ProlineClass)

        Dim TempPage As New TabPage
        Me.SuspendLayout()
        TempPage.Text = ParlayClass.TabName
        TempPage.Controls.Add(ParlayClass)
        TabControl.Controls.Add(TempPage)
        MainPage.TabNamesInUse.Add(ParlayClass.TabName, ParlayClass.TabName)
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' The event only comes from oProlineClass, which is the selected class, so the selected tab's
    ''' title is updated; the old name is released before the new one is registered.
    ''' </summary>
    Sub TabNameChanged(ByVal OldTabName As String, ByVal NewTabName As String) Handles oProlineClass.TabNameChanged

        If MainPage.TabNamesInUse.Contains(OldTabName) Then MainPage.TabNamesInUse.Remove(OldTabName)
        TabControl.SelectedTab.Text = NewTabName
        MainPage.TabNamesInUse.Add(NewTabName, NewTabName)
    End Sub

    ''' <summary>
    ''' Exposes the selected tab's class, which TabIndexChange reads through Me.ProlineClass.
    ''' </summary>
    Public ReadOnly Property ProlineClass() As ProlineClass
        Get
            Return oProlineClass
        End Get
    End Property

    ''' <summary>
    ''' Ignores the change while no classes exist or when SelectedIndex is -1, which is the value
    ''' when no tab is selected.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        If colProlineClasses.Count > 0 Then
            If TabControl.SelectedIndex >= 0 Then
                TabIndexChange(TabControl.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab indexes start at 0, but the class collection starts at position 1, so tab 0 maps to item
    ''' 1. The assignment also moves the WithEvents link to the new class.
    ''' </summary>
    Private Sub TabIndexChange(ByVal NewIndex As Integer)
        Dim mnu As ToolStripMenuItem
        Dim intParlaySize As Integer
        oProlineClass = colProlineClasses.Item(NewIndex + 1)
        mnuCorrectBetSize.Checked = Me.ProlineClass.CorrectBetSizes
        mnuTicketPrint.Visible = Me.ProlineClass.TicketPrintEnabled

        ' Each parlay-size menu's number comes from Val of its text, and its tick follows
        ' ParlaySizeByPlays for that size. The loop stops at the first size beyond the array's
        ' upper bound; for example with an upper bound of 10, an item reading 11 ends the loop,
        ' and no later items are updated.
        For Each mnu In mnuParlaySizeByPlay.DropDownItems
            intParlaySize = CInt(Val(mnu.Text))
            If intParlaySize > UBound(ProlineClass.ParlaySizeByPlays) Then
                Exit For
            End If
            mnu.Checked = ProlineClass.ParlaySizeByPlays(intParlaySize)
        Next

        ' Every optional size is hidden first, and the branches below show only the sizes each
        ' lottery allows. Size 2 is shown unless the lottery is Props.
        mnuParlaySize2.Visible = True
        mnuParlaySize1.Visible = False
        mnuParlaySize7.Visible = False
        mnuParlaySize8.Visible = False
        mnuParlaySize9.Visible = False
        mnuParlaySize10.Visible = False
        mnuParlaySize11.Visible = False
        mnuParlaySize12.Visible = False

        ' The branches are checked in order, so any Atlantic tab gets sizes 7 and 8 whatever its
        ' lottery type. Western Totals gets 7 to 10; every other non-Proline, non-Props tab gets 7
        ' to 9, plus 10 to 12 in Ontario or Western.
        If oProlineClass.Province = "Atlantic" Then
            mnuAllowSideTotalMix.Visible = True '24NOV09
            mnuAllowSideTotalMix.Checked = Me.ProlineClass.AllowSideTotalMix
            mnuParlaySize7.Visible = True '2NOV09
            mnuParlaySize8.Visible = True
        ElseIf oProlineClass.LotteryType = "Proline" Then
            mnuAllowSideTotalMix.Visible = True '24NOV09
            mnuAllowSideTotalMix.Checked = Me.ProlineClass.AllowSideTotalMix

        ElseIf oProlineClass.LotteryType = "Props" Then
            mnuAllowSideTotalMix.Visible = False '24NOV09
            mnuParlaySize2.Visible = False '4Nov2010
        ElseIf oProlineClass.Province = "Western" And oProlineClass.LotteryType = "Totals" Then
            mnuAllowSideTotalMix.Visible = False '24NOV09
            mnuParlaySize7.Visible = True '2NOV09
            mnuParlaySize8.Visible = True
            mnuParlaySize9.Visible = True '2NOV09
            mnuParlaySize10.Visible = True
        Else
            mnuAllowSideTotalMix.Visible = False '24NOV09
            mnuParlaySize7.Visible = True '2NOV09
            mnuParlaySize8.Visible = True
            mnuParlaySize9.Visible = True '2NOV09
            If oProlineClass.Province = "Ontario" Or Me.ProlineClass.Province = "Western" Then
                mnuParlaySize10.Visible = True '2NOV09
                mnuParlaySize11.Visible = True '14JAN10
                mnuParlaySize12.Visible = True '11DEC09
            End If
        End If

        ' The weak-pluses exclusion is offered only for Ontario Proline tabs.
        If Me.ProlineClass.Province = "Ontario" AndAlso Me.ProlineClass.LotteryType = "Proline" Then  '22APR11
            mnuExcludeWeakPluses.Visible = True '20FEB09
        Else
            mnuExcludeWeakPluses.Visible = False
        End If

        ' With fixed payout prices, the linked-play and negative-EV filler options are hidden.
        If oProlineClass.PayoutPricesFixed Then '15Aug2011
            mnuCountLinkedPlaysAs.Visible = False '26Nov2010
            mnuSetNegativeEvAsFiller.Visible = False '27Nov2010
        Else
            mnuCountLinkedPlaysAs.Visible = True '26Nov2010
            mnuSetNegativeEvAsFiller.Visible = True '27Nov2010
        End If

        mnuCountLinkedPlaysAs1.Checked = False '3DEC09
        mnuCountLinkedPlaysAs2.Checked = False '3DEC09
        ' CountLinkedPlaysAs is read like two flags: 1 ticks the first menu, 2 ticks the second,
        ' and 3 ticks both.
        If oProlineClass.CountLinkedPlaysAs = 1 Or oProlineClass.CountLinkedPlaysAs = 3 Then mnuCountLinkedPlaysAs1.Checked = True
        If oProlineClass.CountLinkedPlaysAs = 2 Or oProlineClass.CountLinkedPlaysAs = 3 Then mnuCountLinkedPlaysAs2.Checked = True

        ' The Box columns are offered only on Ontario PointSpread tabs, although their ticks are
        ' still copied below for every tab.
        If Me.ProlineClass.Province = "Ontario" AndAlso Me.ProlineClass.LotteryType = "PointSpread" Then
            mnuOptionsBox.Visible = True
            mnuLdoBox.Visible = True
        Else
            mnuOptionsBox.Visible = False
            mnuLdoBox.Visible = False
        End If
        mnuOptionsDate.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.GameDate
        mnuOptionsTime.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.GameTime
        mnuOptionsBetSize.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.BetSize
        mnuOptionsBox.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Box
        mnuOptionsPayout.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Payout
        mnuOptionsPayAverage.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.PayAverage
        mnuOptionsWinProb.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.WinProb
        mnuOptionsEdge.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.Edge
        mnuOptionsExpectedWin.Checked = Me.ProlineClass.ParlaysListView.PrintColumnDisplay.ExpectedWin

        mnuLdoBetSize.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.BetSize
        mnuLdoBox.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Box
        mnuLdoPayout.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Payout
        mnuLdoPayAverage.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.PayAverage
        mnuLdoWinProb.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.WinProb
        mnuLdoEdge.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.Edge
        mnuLdoExpectedWin.Checked = Me.ProlineClass.ParlaysListView.PanelColumnsDisplay.ExpectedWin


        ' The title shows the program number when it is numeric, e.g. "[Proline  Ontario 1234]".
        ' Otherwise it shows the upper-cased sport if one is set, and otherwise only the lottery
        ' type and province.
        If IsNumeric(Me.ProlineClass.ProgramNumber) Then '29Aug2011
            Me.Text = "Proline Parlay Maker  [" & Me.ProlineClass.LotteryType & "  " & Me.ProlineClass.Province & " " & Me.ProlineClass.ProgramNumber & "]"
        ElseIf Me.ProlineClass.ProgramSport <> "" Then
            Me.Text = "Proline Parlay Maker  [" & Me.ProlineClass.ProgramSport.ToUpper & " " & Me.ProlineClass.LotteryType & "  " & Me.ProlineClass.Province & "]"
        Else
            Me.Text = "Proline Parlay Maker  [" & Me.ProlineClass.LotteryType & "  " & Me.ProlineClass.Province & "]"

        End If

        ' The print menus are refreshed only when ticket printing is enabled, and Skip First Line
        ' appears only for Ontario Proline tabs.
        If Me.ProlineClass.TicketPrintEnabled = True Then

            mnuPrintRandom.Checked = Me.ProlineClass.PrintControl.TicketPrintRandom
            If Me.ProlineClass.Province = "Ontario" AndAlso Me.ProlineClass.LotteryType = "Proline" Then
                mnuSkipFirstLine.Visible = True
                mnuSkipFirstLine.Checked = Me.ProlineClass.PrintControl.SkipFirstLine
            Else
                mnuSkipFirstLine.Visible = False
            End If

            mnuPrintMax_Reset()
        End If

        ' Pressing Enter then triggers the selected tab's list-add button.
        Me.AcceptButton = Me.ProlineClass.cmdListAdd   '28Nov2010

    End Sub

    Private Sub mnuNew_Click(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
