<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParlayMaker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProline = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPointSpread = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabTotals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Cbb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Cfb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Mlb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Nba = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Nfl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_OLG_Nhl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC_bb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC_bkt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC_ftb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC_glf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabPS_WCLC_hky = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddNewTabProps_OLG_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddTabOntario = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread_Cbb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread_Cfb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread_Mlb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread_Nfl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntPointSpread_Nhl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabOntProps_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestern = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS_bb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS_bkt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS_ftb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS_glf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestPS_hky = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTabWestProps = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseOtherTabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRenameTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUseLongTabNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlaysNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlaysRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoSort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByEdge = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGeneratePlayList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearListFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetTimeFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveStartedGames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTodayAsKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetNegativeEvAsFiller = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExcludeWeakPluses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExcludePlpSportsbook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExcludeTeamPlayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyPrintOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsPayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsPayAverage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsWinProb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsEdge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsBetSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsExpectedWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListDisplayOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoBetSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoPayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoPayAverage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoWinProb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoEdge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLdoExpectedWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySortOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlayAutoSort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuParSortDateTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortGameNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortWager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortPayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortWinProb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortEdge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParSortExWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuParlaysSortNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuParlaySizeByPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlaySize12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCountLinkedPlaysAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCountLinkedPlaysAs1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCountLinkedPlaysAs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllowSideTotalMix = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCorrectBetSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTicketPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMaxPayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint100Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint300Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint600Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint999Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint2000Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint3000Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintNoMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSkipFirstLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrintRandom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadOdds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadOddsOnStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoDownloadOdds = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAutoFillPayouts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoFillWinProbs = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProlinePlayer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBugReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWhatsNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.txtBankroll = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.txtBankrollAdjust = New System.Windows.Forms.ToolStripTextBox()
        Me.timerFlashStatusPanel = New System.Windows.Forms.Timer(Me.components)
        Me.timerAutoOddsUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPlays, Me.mnuParlays, Me.mnuTicketPrint, Me.mnuTools, Me.HelpToolStripMenuItem, Me.ToolStripTextBox1, Me.txtBankroll, Me.ToolStripTextBox2, Me.txtBankrollAdjust})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewTab, Me.mnuCloseTab, Me.mnuCloseOtherTabs, Me.mnuRenameTab, Me.mnuUseLongTabNames, Me.ToolStripSeparator2, Me.mnuOpen, Me.mnuSaveAs, Me.ToolStripSeparator3, Me.mnuExit})
        Me.mnuAddNewTab.Name = "mnuAddNewTab"
        Me.mnuAddNewTab.Text = "&New Tab"
        Me.mnuAddNewTab.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewTabProline, Me.mnuAddNewTabPointSpread, Me.mnuAddNewTabTotals, Me.mnuAddNewTabProps, Me.mnuAddNewTabPS_OLG, Me.mnuAddNewTabPS_WCLC, Me.mnuAddNewTabProps_OLG, Me.ToolStripSeparator1, Me.mnuAddTabOntario, Me.mnuAddTabWestern})
        Me.mnuAddNewTabProline.Name = "mnuAddNewTabProline"
        Me.mnuAddNewTabProline.Text = "Proline"
        Me.mnuAddNewTabPointSpread.Name = "mnuAddNewTabPointSpread"
        Me.mnuAddNewTabPointSpread.Text = "Point Spread"
        Me.mnuAddNewTabTotals.Name = "mnuAddNewTabTotals"
        Me.mnuAddNewTabTotals.Text = "Totals"
        Me.mnuAddNewTabProps.Name = "mnuAddNewTabProps"
        Me.mnuAddNewTabProps.Text = "Props"
        Me.mnuAddNewTabPS_OLG.Name = "mnuAddNewTabPS_OLG"
        Me.mnuAddNewTabPS_OLG.Text = "Point Spread"
        Me.mnuAddNewTabPS_OLG.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewTabPS_OLG_Cbb, Me.mnuAddNewTabPS_OLG_Cfb, Me.mnuAddNewTabPS_OLG_Mlb, Me.mnuAddNewTabPS_OLG_Nba, Me.mnuAddNewTabPS_OLG_Nfl, Me.mnuAddNewTabPS_OLG_Nhl})
        Me.mnuAddNewTabPS_OLG_Cbb.Name = "mnuAddNewTabPS_OLG_Cbb"
        Me.mnuAddNewTabPS_OLG_Cbb.Text = "CBB"
        Me.mnuAddNewTabPS_OLG_Cbb.Tag = "Ontario,PointSpread,Cbb"
        Me.mnuAddNewTabPS_OLG_Cfb.Name = "mnuAddNewTabPS_OLG_Cfb"
        Me.mnuAddNewTabPS_OLG_Cfb.Text = "CFB"
        Me.mnuAddNewTabPS_OLG_Cfb.Tag = "Ontario,PointSpread,Cfb"
        Me.mnuAddNewTabPS_OLG_Mlb.Name = "mnuAddNewTabPS_OLG_Mlb"
        Me.mnuAddNewTabPS_OLG_Mlb.Text = "MLB"
        Me.mnuAddNewTabPS_OLG_Mlb.Tag = "Ontario,PointSpread,Mlb"
        Me.mnuAddNewTabPS_OLG_Nba.Name = "mnuAddNewTabPS_OLG_Nba"
        Me.mnuAddNewTabPS_OLG_Nba.Text = "NBA"
        Me.mnuAddNewTabPS_OLG_Nba.Tag = "Ontario,PointSpread,Nba"
        Me.mnuAddNewTabPS_OLG_Nfl.Name = "mnuAddNewTabPS_OLG_Nfl"
        Me.mnuAddNewTabPS_OLG_Nfl.Text = "NFL"
        Me.mnuAddNewTabPS_OLG_Nfl.Tag = "Ontario,PointSpread,Nfl"
        Me.mnuAddNewTabPS_OLG_Nhl.Name = "mnuAddNewTabPS_OLG_Nhl"
        Me.mnuAddNewTabPS_OLG_Nhl.Text = "NHL"
        Me.mnuAddNewTabPS_OLG_Nhl.Tag = "Ontario,PointSpread,Nhl"
        Me.mnuAddNewTabPS_WCLC.Name = "mnuAddNewTabPS_WCLC"
        Me.mnuAddNewTabPS_WCLC.Text = "Point Spread"
        Me.mnuAddNewTabPS_WCLC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewTabPS_WCLC_bb, Me.mnuAddNewTabPS_WCLC_bkt, Me.mnuAddNewTabPS_WCLC_ftb, Me.mnuAddNewTabPS_WCLC_glf, Me.mnuAddNewTabPS_WCLC_hky})
        Me.mnuAddNewTabPS_WCLC_bb.Name = "mnuAddNewTabPS_WCLC_bb"
        Me.mnuAddNewTabPS_WCLC_bb.Text = "Baseball"
        Me.mnuAddNewTabPS_WCLC_bb.Tag = "Western,PointSpread,Bbl"
        Me.mnuAddNewTabPS_WCLC_bkt.Name = "mnuAddNewTabPS_WCLC_bkt"
        Me.mnuAddNewTabPS_WCLC_bkt.Text = "Basketball"
        Me.mnuAddNewTabPS_WCLC_bkt.Tag = "Western,PointSpread,Bkt"
        Me.mnuAddNewTabPS_WCLC_ftb.Name = "mnuAddNewTabPS_WCLC_ftb"
        Me.mnuAddNewTabPS_WCLC_ftb.Text = "Football"
        Me.mnuAddNewTabPS_WCLC_ftb.Tag = "Western,PointSpread,Ftb"
        Me.mnuAddNewTabPS_WCLC_glf.Name = "mnuAddNewTabPS_WCLC_glf"
        Me.mnuAddNewTabPS_WCLC_glf.Text = "Golf"
        Me.mnuAddNewTabPS_WCLC_glf.Tag = "Western,PointSpread,Glf"
        Me.mnuAddNewTabPS_WCLC_hky.Name = "mnuAddNewTabPS_WCLC_hky"
        Me.mnuAddNewTabPS_WCLC_hky.Text = "Hockey"
        Me.mnuAddNewTabPS_WCLC_hky.Tag = "Western,PointSpread,Hky"
        Me.mnuAddNewTabProps_OLG.Name = "mnuAddNewTabProps_OLG"
        Me.mnuAddNewTabProps_OLG.Text = "Props"
        Me.mnuAddNewTabProps_OLG.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewTabProps_OLG_0, Me.mnuAddNewTabProps_OLG_1, Me.mnuAddNewTabProps_OLG_2, Me.mnuAddNewTabProps_OLG_3, Me.mnuAddNewTabProps_OLG_4, Me.mnuAddNewTabProps_OLG_5, Me.mnuAddNewTabProps_OLG_6})
        Me.mnuAddNewTabProps_OLG_0.Name = "mnuAddNewTabProps_OLG_0"
        Me.mnuAddNewTabProps_OLG_0.Text = "Props"
        Me.mnuAddNewTabProps_OLG_0.Tag = "Ontario,Props"
        Me.mnuAddNewTabProps_OLG_1.Name = "mnuAddNewTabProps_OLG_1"
        Me.mnuAddNewTabProps_OLG_1.Text = "Props 1"
        Me.mnuAddNewTabProps_OLG_1.Visible = False
        Me.mnuAddNewTabProps_OLG_1.Tag = ""
        Me.mnuAddNewTabProps_OLG_2.Name = "mnuAddNewTabProps_OLG_2"
        Me.mnuAddNewTabProps_OLG_2.Text = "Props 2"
        Me.mnuAddNewTabProps_OLG_2.Visible = False
        Me.mnuAddNewTabProps_OLG_2.Tag = ""
        Me.mnuAddNewTabProps_OLG_3.Name = "mnuAddNewTabProps_OLG_3"
        Me.mnuAddNewTabProps_OLG_3.Text = "Props 3"
        Me.mnuAddNewTabProps_OLG_3.Visible = False
        Me.mnuAddNewTabProps_OLG_3.Tag = ""
        Me.mnuAddNewTabProps_OLG_4.Name = "mnuAddNewTabProps_OLG_4"
        Me.mnuAddNewTabProps_OLG_4.Text = "Props 4"
        Me.mnuAddNewTabProps_OLG_4.Visible = False
        Me.mnuAddNewTabProps_OLG_4.Tag = ""
        Me.mnuAddNewTabProps_OLG_5.Name = "mnuAddNewTabProps_OLG_5"
        Me.mnuAddNewTabProps_OLG_5.Text = "Props 5"
        Me.mnuAddNewTabProps_OLG_5.Visible = False
        Me.mnuAddNewTabProps_OLG_5.Tag = ""
        Me.mnuAddNewTabProps_OLG_6.Name = "mnuAddNewTabProps_OLG_6"
        Me.mnuAddNewTabProps_OLG_6.Text = "Props 6"
        Me.mnuAddNewTabProps_OLG_6.Visible = False
        Me.mnuAddNewTabProps_OLG_6.Tag = ""
        Me.mnuAddTabOntario.Name = "mnuAddTabOntario"
        Me.mnuAddTabOntario.Text = "Ontario"
        Me.mnuAddTabOntario.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTabOntPointSpread, Me.mnuAddTabOntProps})
        Me.mnuAddTabOntPointSpread.Name = "mnuAddTabOntPointSpread"
        Me.mnuAddTabOntPointSpread.Text = "Point Spread"
        Me.mnuAddTabOntPointSpread.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTabOntPointSpread_Cbb, Me.mnuAddTabOntPointSpread_Cfb, Me.mnuAddTabOntPointSpread_Mlb, Me.mnuAddTabOntPointSpread_Nfl, Me.mnuAddTabOntPointSpread_Nhl})
        Me.mnuAddTabOntPointSpread_Cbb.Name = "mnuAddTabOntPointSpread_Cbb"
        Me.mnuAddTabOntPointSpread_Cbb.Text = "CBB"
        Me.mnuAddTabOntPointSpread_Cbb.Tag = "Ontario,PointSpread,Cbb"
        Me.mnuAddTabOntPointSpread_Cfb.Name = "mnuAddTabOntPointSpread_Cfb"
        Me.mnuAddTabOntPointSpread_Cfb.Text = "CFB"
        Me.mnuAddTabOntPointSpread_Cfb.Tag = "Ontario,PointSpread,Cfb"
        Me.mnuAddTabOntPointSpread_Mlb.Name = "mnuAddTabOntPointSpread_Mlb"
        Me.mnuAddTabOntPointSpread_Mlb.Text = "MLB"
        Me.mnuAddTabOntPointSpread_Mlb.Tag = "Ontario,PointSpread,Mlb"
        Me.mnuAddTabOntPointSpread_Nfl.Name = "mnuAddTabOntPointSpread_Nfl"
        Me.mnuAddTabOntPointSpread_Nfl.Text = "NFL"
        Me.mnuAddTabOntPointSpread_Nfl.Tag = "Ontario,PointSpread,Nfl"
        Me.mnuAddTabOntPointSpread_Nhl.Name = "mnuAddTabOntPointSpread_Nhl"
        Me.mnuAddTabOntPointSpread_Nhl.Text = "NHL"
        Me.mnuAddTabOntPointSpread_Nhl.Tag = "Ontario,PointSpread,Nhl"
        Me.mnuAddTabOntProps.Name = "mnuAddTabOntProps"
        Me.mnuAddTabOntProps.Text = "Props"
        Me.mnuAddTabOntProps.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTabOntProps_0, Me.mnuAddTabOntProps_1, Me.mnuAddTabOntProps_2, Me.mnuAddTabOntProps_3, Me.mnuAddTabOntProps_4, Me.mnuAddTabOntProps_5, Me.mnuAddTabOntProps_6})
        Me.mnuAddTabOntProps_0.Name = "mnuAddTabOntProps_0"
        Me.mnuAddTabOntProps_0.Text = "Props"
        Me.mnuAddTabOntProps_0.Tag = "Ontario,Props"
        Me.mnuAddTabOntProps_1.Name = "mnuAddTabOntProps_1"
        Me.mnuAddTabOntProps_1.Text = "Props 1"
        Me.mnuAddTabOntProps_1.Visible = False
        Me.mnuAddTabOntProps_1.Tag = ""
        Me.mnuAddTabOntProps_2.Name = "mnuAddTabOntProps_2"
        Me.mnuAddTabOntProps_2.Text = "Props 2"
        Me.mnuAddTabOntProps_2.Visible = False
        Me.mnuAddTabOntProps_2.Tag = ""
        Me.mnuAddTabOntProps_3.Name = "mnuAddTabOntProps_3"
        Me.mnuAddTabOntProps_3.Text = "Props 3"
        Me.mnuAddTabOntProps_3.Visible = False
        Me.mnuAddTabOntProps_3.Tag = ""
        Me.mnuAddTabOntProps_4.Name = "mnuAddTabOntProps_4"
        Me.mnuAddTabOntProps_4.Text = "Props 4"
        Me.mnuAddTabOntProps_4.Visible = False
        Me.mnuAddTabOntProps_4.Tag = ""
        Me.mnuAddTabOntProps_5.Name = "mnuAddTabOntProps_5"
        Me.mnuAddTabOntProps_5.Text = "Props 5"
        Me.mnuAddTabOntProps_5.Visible = False
        Me.mnuAddTabOntProps_5.Tag = ""
        Me.mnuAddTabOntProps_6.Name = "mnuAddTabOntProps_6"
        Me.mnuAddTabOntProps_6.Text = "Props 6"
        Me.mnuAddTabOntProps_6.Visible = False
        Me.mnuAddTabOntProps_6.Tag = ""
        Me.mnuAddTabWestern.Name = "mnuAddTabWestern"
        Me.mnuAddTabWestern.Text = "Western"
        Me.mnuAddTabWestern.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTabWestPS, Me.mnuAddTabWestProps})
        Me.mnuAddTabWestPS.Name = "mnuAddTabWestPS"
        Me.mnuAddTabWestPS.Text = "Point Spread"
        Me.mnuAddTabWestPS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddTabWestPS_bb, Me.mnuAddTabWestPS_bkt, Me.mnuAddTabWestPS_ftb, Me.mnuAddTabWestPS_glf, Me.mnuAddTabWestPS_hky})
        Me.mnuAddTabWestPS_bb.Name = "mnuAddTabWestPS_bb"
        Me.mnuAddTabWestPS_bb.Text = "Baseball"
        Me.mnuAddTabWestPS_bb.Tag = "Western,PointSpread,Bbl"
        Me.mnuAddTabWestPS_bkt.Name = "mnuAddTabWestPS_bkt"
        Me.mnuAddTabWestPS_bkt.Text = "Basketball"
        Me.mnuAddTabWestPS_bkt.Tag = "Western,PointSpread,Bkt"
        Me.mnuAddTabWestPS_ftb.Name = "mnuAddTabWestPS_ftb"
        Me.mnuAddTabWestPS_ftb.Text = "Football"
        Me.mnuAddTabWestPS_ftb.Tag = "Western,PointSpread,Ftb"
        Me.mnuAddTabWestPS_glf.Name = "mnuAddTabWestPS_glf"
        Me.mnuAddTabWestPS_glf.Text = "Golf"
        Me.mnuAddTabWestPS_glf.Tag = "Western,PointSpread,Glf"
        Me.mnuAddTabWestPS_hky.Name = "mnuAddTabWestPS_hky"
        Me.mnuAddTabWestPS_hky.Text = "Hockey"
        Me.mnuAddTabWestPS_hky.Tag = "Western,PointSpread,Hky"
        Me.mnuAddTabWestProps.Name = "mnuAddTabWestProps"
        Me.mnuAddTabWestProps.Text = "Props"
        Me.mnuAddTabWestProps.Tag = "Western,Props"
        Me.mnuCloseTab.Name = "mnuCloseTab"
        Me.mnuCloseTab.Text = "&Close Tab"
        Me.mnuCloseOtherTabs.Name = "mnuCloseOtherTabs"
        Me.mnuCloseOtherTabs.Text = "Close &Other Tabs"
        Me.mnuRenameTab.Name = "mnuRenameTab"
        Me.mnuRenameTab.Text = "&Rename Tab"
        Me.mnuUseLongTabNames.Name = "mnuUseLongTabNames"
        Me.mnuUseLongTabNames.Text = "Use &Long Tab Names"
        Me.mnuUseLongTabNames.CheckOnClick = True
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "&Open..."
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save &As..."
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuPlays.Name = "mnuPlays"
        Me.mnuPlays.Text = "&Plays"
        Me.mnuPlays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlaysNew, Me.mnuPlaysRefresh, Me.ToolStripSeparator4, Me.mnuSortNow, Me.mnuAutoSort, Me.mnuSortByTime, Me.mnuSortByNumber, Me.mnuSortByEdge, Me.ToolStripSeparator8, Me.mnuGeneratePlayList})
        Me.mnuPlaysNew.Name = "mnuPlaysNew"
        Me.mnuPlaysNew.Text = "&Clear"
        Me.mnuPlaysRefresh.Name = "mnuPlaysRefresh"
        Me.mnuPlaysRefresh.Text = "&Refresh"
        Me.mnuSortNow.Name = "mnuSortNow"
        Me.mnuSortNow.Text = "&Sort Now"
        Me.mnuAutoSort.Name = "mnuAutoSort"
        Me.mnuAutoSort.Text = "&Auto Sort"
        Me.mnuAutoSort.CheckOnClick = True
        Me.mnuSortByTime.Name = "mnuSortByTime"
        Me.mnuSortByTime.Text = "By &Time"
        Me.mnuSortByTime.Tag = MainPage.PlaysSortOptions.ByTime
        Me.mnuSortByNumber.Name = "mnuSortByNumber"
        Me.mnuSortByNumber.Text = "By &Number"
        Me.mnuSortByNumber.Tag = MainPage.PlaysSortOptions.ByNumber
        Me.mnuSortByEdge.Name = "mnuSortByEdge"
        Me.mnuSortByEdge.Text = "By &Edge"
        Me.mnuSortByEdge.Tag = MainPage.PlaysSortOptions.ByEdge
        Me.mnuGeneratePlayList.Name = "mnuGeneratePlayList"
        Me.mnuGeneratePlayList.Text = "&Generate Play List"
        Me.mnuGeneratePlayList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClearListFirst, Me.mnuResetTimeFirst, Me.mnuRemoveStartedGames, Me.ToolStripSeparator20, Me.mnuTodayAsKey, Me.mnuSetNegativeEvAsFiller, Me.ToolStripSeparator21, Me.mnuExcludeWeakPluses, Me.mnuExcludePlpSportsbook, Me.mnuExcludeTeamPlayer})
        Me.mnuClearListFirst.Name = "mnuClearListFirst"
        Me.mnuClearListFirst.Text = "Clear List First"
        Me.mnuResetTimeFirst.Name = "mnuResetTimeFirst"
        Me.mnuResetTimeFirst.Text = "Reset Time First"
        Me.mnuRemoveStartedGames.Name = "mnuRemoveStartedGames"
        Me.mnuRemoveStartedGames.Text = "Remove Started Games"
        Me.mnuTodayAsKey.Name = "mnuTodayAsKey"
        Me.mnuTodayAsKey.Text = "Today As Key"
        Me.mnuSetNegativeEvAsFiller.Name = "mnuSetNegativeEvAsFiller"
        Me.mnuSetNegativeEvAsFiller.Text = "Negative EV As Filler"
        Me.mnuExcludeWeakPluses.Name = "mnuExcludeWeakPluses"
        Me.mnuExcludeWeakPluses.Text = "Exclude Weak Pluses"
        Me.mnuExcludePlpSportsbook.Name = "mnuExcludePlpSportsbook"
        Me.mnuExcludePlpSportsbook.Text = "Exclude PLP Sportsbook"
        Me.mnuExcludeTeamPlayer.Name = "mnuExcludeTeamPlayer"
        Me.mnuExcludeTeamPlayer.Text = "Exclude Team Player"
        Me.mnuParlays.Name = "mnuParlays"
        Me.mnuParlays.Text = "P&arlays"
        Me.mnuParlays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy, Me.mnuPrint, Me.mnuCopyPrintOptions, Me.mnuListDisplayOptions, Me.mnuParlaySortOptions, Me.ToolStripSeparator9, Me.mnuParlaySizeByPlay, Me.mnuCountLinkedPlaysAs, Me.ToolStripSeparator6, Me.mnuAllowSideTotalMix, Me.mnuCorrectBetSize})
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Text = "&Copy"
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "&Print"
        Me.mnuCopyPrintOptions.Name = "mnuCopyPrintOptions"
        Me.mnuCopyPrintOptions.Text = "Print &Options"
        Me.mnuCopyPrintOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsDate, Me.mnuOptionsTime, Me.mnuOptionsBox, Me.mnuOptionsPayout, Me.mnuOptionsPayAverage, Me.mnuOptionsWinProb, Me.mnuOptionsEdge, Me.mnuOptionsBetSize, Me.mnuOptionsExpectedWin})
        Me.mnuOptionsDate.Name = "mnuOptionsDate"
        Me.mnuOptionsDate.Text = "Date"
        Me.mnuOptionsTime.Name = "mnuOptionsTime"
        Me.mnuOptionsTime.Text = "Time"
        Me.mnuOptionsBox.Name = "mnuOptionsBox"
        Me.mnuOptionsBox.Text = "Box"
        Me.mnuOptionsPayout.Name = "mnuOptionsPayout"
        Me.mnuOptionsPayout.Text = "Payout"
        Me.mnuOptionsPayAverage.Name = "mnuOptionsPayAverage"
        Me.mnuOptionsPayAverage.Text = "Pay Average"
        Me.mnuOptionsWinProb.Name = "mnuOptionsWinProb"
        Me.mnuOptionsWinProb.Text = "Win Probability"
        Me.mnuOptionsEdge.Name = "mnuOptionsEdge"
        Me.mnuOptionsEdge.Text = "Edge"
        Me.mnuOptionsBetSize.Name = "mnuOptionsBetSize"
        Me.mnuOptionsBetSize.Text = "Bet Size"
        Me.mnuOptionsExpectedWin.Name = "mnuOptionsExpectedWin"
        Me.mnuOptionsExpectedWin.Text = "Expected Win"
        Me.mnuListDisplayOptions.Name = "mnuListDisplayOptions"
        Me.mnuListDisplayOptions.Text = "List &Display Options"
        Me.mnuListDisplayOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLdoBetSize, Me.mnuLdoBox, Me.mnuLdoPayout, Me.mnuLdoPayAverage, Me.mnuLdoWinProb, Me.mnuLdoEdge, Me.mnuLdoExpectedWin})
        Me.mnuLdoBetSize.Name = "mnuLdoBetSize"
        Me.mnuLdoBetSize.Text = "Bet Size"
        Me.mnuLdoBox.Name = "mnuLdoBox"
        Me.mnuLdoBox.Text = "Box"
        Me.mnuLdoPayout.Name = "mnuLdoPayout"
        Me.mnuLdoPayout.Text = "Payout"
        Me.mnuLdoPayAverage.Name = "mnuLdoPayAverage"
        Me.mnuLdoPayAverage.Text = "Pay Average"
        Me.mnuLdoWinProb.Name = "mnuLdoWinProb"
        Me.mnuLdoWinProb.Text = "Win Probability"
        Me.mnuLdoEdge.Name = "mnuLdoEdge"
        Me.mnuLdoEdge.Text = "Edge"
        Me.mnuLdoExpectedWin.Name = "mnuLdoExpectedWin"
        Me.mnuLdoExpectedWin.Text = "Expected Win"
        Me.mnuParlaySortOptions.Name = "mnuParlaySortOptions"
        Me.mnuParlaySortOptions.Text = "&Sort Options"
        Me.mnuParlaySortOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuParlayAutoSort, Me.ToolStripSeparator14, Me.mnuParSortDateTime, Me.mnuParSortSize, Me.mnuParSortGameNumbers, Me.mnuParSortWager, Me.mnuParSortPayout, Me.mnuParSortWinProb, Me.mnuParSortEdge, Me.mnuParSortExWin, Me.ToolStripSeparator18, Me.mnuParlaysSortNow})
        Me.mnuParlayAutoSort.Name = "mnuParlayAutoSort"
        Me.mnuParlayAutoSort.Text = "Auto Sort"
        Me.mnuParlayAutoSort.CheckOnClick = True
        Me.mnuParSortDateTime.Name = "mnuParSortDateTime"
        Me.mnuParSortDateTime.Text = "Date and Time"
        Me.mnuParSortDateTime.Tag = ParlaysCollection.SortOptions.StartTime
        Me.mnuParSortSize.Name = "mnuParSortSize"
        Me.mnuParSortSize.Text = "Parlay Size"
        Me.mnuParSortSize.Tag = ParlaysCollection.SortOptions.ParlaySize
        Me.mnuParSortGameNumbers.Name = "mnuParSortGameNumbers"
        Me.mnuParSortGameNumbers.Text = "Game Numbers"
        Me.mnuParSortGameNumbers.Tag = ParlaysCollection.SortOptions.Description
        Me.mnuParSortWager.Name = "mnuParSortWager"
        Me.mnuParSortWager.Text = "Wager"
        Me.mnuParSortWager.Tag = ParlaysCollection.SortOptions.Wager
        Me.mnuParSortPayout.Name = "mnuParSortPayout"
        Me.mnuParSortPayout.Text = "Payout"
        Me.mnuParSortPayout.Tag = ParlaysCollection.SortOptions.Payout
        Me.mnuParSortWinProb.Name = "mnuParSortWinProb"
        Me.mnuParSortWinProb.Text = "Win Probability"
        Me.mnuParSortWinProb.Tag = ParlaysCollection.SortOptions.WinProb
        Me.mnuParSortEdge.Name = "mnuParSortEdge"
        Me.mnuParSortEdge.Text = "Edge"
        Me.mnuParSortEdge.Tag = ParlaysCollection.SortOptions.Edge
        Me.mnuParSortExWin.Name = "mnuParSortExWin"
        Me.mnuParSortExWin.Text = "Expected Win"
        Me.mnuParSortExWin.Tag = ParlaysCollection.SortOptions.ExpectedWin
        Me.mnuParlaysSortNow.Name = "mnuParlaysSortNow"
        Me.mnuParlaysSortNow.Text = "Sort Now"
        Me.mnuParlaySizeByPlay.Name = "mnuParlaySizeByPlay"
        Me.mnuParlaySizeByPlay.Text = "Parlay Size by &Plays"
        Me.mnuParlaySizeByPlay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuParlaySize1, Me.mnuParlaySize2, Me.mnuParlaySize3, Me.mnuParlaySize4, Me.mnuParlaySize5, Me.mnuParlaySize6, Me.mnuParlaySize7, Me.mnuParlaySize8, Me.mnuParlaySize9, Me.mnuParlaySize10, Me.mnuParlaySize11, Me.mnuParlaySize12})
        Me.mnuParlaySize1.Name = "mnuParlaySize1"
        Me.mnuParlaySize1.Text = "1 Play"
        Me.mnuParlaySize2.Name = "mnuParlaySize2"
        Me.mnuParlaySize2.Text = "2 Plays"
        Me.mnuParlaySize3.Name = "mnuParlaySize3"
        Me.mnuParlaySize3.Text = "3 Plays"
        Me.mnuParlaySize4.Name = "mnuParlaySize4"
        Me.mnuParlaySize4.Text = "4 Plays"
        Me.mnuParlaySize5.Name = "mnuParlaySize5"
        Me.mnuParlaySize5.Text = "5 Plays"
        Me.mnuParlaySize6.Name = "mnuParlaySize6"
        Me.mnuParlaySize6.Text = "6 Plays"
        Me.mnuParlaySize7.Name = "mnuParlaySize7"
        Me.mnuParlaySize7.Text = "7 Plays"
        Me.mnuParlaySize8.Name = "mnuParlaySize8"
        Me.mnuParlaySize8.Text = "8 Plays"
        Me.mnuParlaySize9.Name = "mnuParlaySize9"
        Me.mnuParlaySize9.Text = "9 Plays"
        Me.mnuParlaySize10.Name = "mnuParlaySize10"
        Me.mnuParlaySize10.Text = "10 Plays"
        Me.mnuParlaySize11.Name = "mnuParlaySize11"
        Me.mnuParlaySize11.Text = "11 Plays"
        Me.mnuParlaySize12.Name = "mnuParlaySize12"
        Me.mnuParlaySize12.Text = "12 Plays"
        Me.mnuCountLinkedPlaysAs.Name = "mnuCountLinkedPlaysAs"
        Me.mnuCountLinkedPlaysAs.Text = "Count &Linked Plays As"
        Me.mnuCountLinkedPlaysAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCountLinkedPlaysAs1, Me.mnuCountLinkedPlaysAs2})
        Me.mnuCountLinkedPlaysAs1.Name = "mnuCountLinkedPlaysAs1"
        Me.mnuCountLinkedPlaysAs1.Text = "1 Play"
        Me.mnuCountLinkedPlaysAs2.Name = "mnuCountLinkedPlaysAs2"
        Me.mnuCountLinkedPlaysAs2.Text = "2 Plays"
        Me.mnuAllowSideTotalMix.Name = "mnuAllowSideTotalMix"
        Me.mnuAllowSideTotalMix.Text = "Allow Side/Total &Mix"
        Me.mnuCorrectBetSize.Name = "mnuCorrectBetSize"
        Me.mnuCorrectBetSize.Text = "Correct &Bet Sizes"
        Me.mnuTicketPrint.Name = "mnuTicketPrint"
        Me.mnuTicketPrint.Text = "&Ticket Print"
        Me.mnuTicketPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResetprint, Me.ToolStripSeparator15, Me.mnuMaxPayout, Me.mnuSkipFirstLine, Me.ToolStripSeparator19, Me.mnuPrintRandom})
        Me.mnuResetprint.Name = "mnuResetprint"
        Me.mnuResetprint.Text = "&Reset Print"
        Me.mnuMaxPayout.Name = "mnuMaxPayout"
        Me.mnuMaxPayout.Text = "&Maximum Payout"
        Me.mnuMaxPayout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint100Max, Me.mnuPrint300Max, Me.mnuPrint600Max, Me.mnuPrint999Max, Me.mnuPrint2000Max, Me.mnuPrint3000Max, Me.mnuPrintNoMax})
        Me.mnuPrint100Max.Name = "mnuPrint100Max"
        Me.mnuPrint100Max.Text = "100 Max"
        Me.mnuPrint300Max.Name = "mnuPrint300Max"
        Me.mnuPrint300Max.Text = "300 Max"
        Me.mnuPrint600Max.Name = "mnuPrint600Max"
        Me.mnuPrint600Max.Text = "600 Max"
        Me.mnuPrint999Max.Name = "mnuPrint999Max"
        Me.mnuPrint999Max.Text = "999 Max"
        Me.mnuPrint2000Max.Name = "mnuPrint2000Max"
        Me.mnuPrint2000Max.Text = "2000 Max"
        Me.mnuPrint3000Max.Name = "mnuPrint3000Max"
        Me.mnuPrint3000Max.Text = "3000 Max"
        Me.mnuPrintNoMax.Name = "mnuPrintNoMax"
        Me.mnuPrintNoMax.Text = "No Max"
        Me.mnuSkipFirstLine.Name = "mnuSkipFirstLine"
        Me.mnuSkipFirstLine.Text = "&Skip First Line"
        Me.mnuPrintRandom.Name = "mnuPrintRandom"
        Me.mnuPrintRandom.Text = "Print in Random &Order"
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "T&ools"
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDownloadOdds, Me.mnuOptions})
        Me.mnuDownloadOdds.Name = "mnuDownloadOdds"
        Me.mnuDownloadOdds.Text = "&Download Odds"
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "&Options"
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDownloadOddsOnStart, Me.mnuAutoDownloadOdds, Me.ToolStripSeparator11, Me.mnuAutoFillPayouts, Me.mnuAutoFillWinProbs})
        Me.mnuDownloadOddsOnStart.Name = "mnuDownloadOddsOnStart"
        Me.mnuDownloadOddsOnStart.Text = "Download Odds on Start"
        Me.mnuDownloadOddsOnStart.CheckOnClick = True
        Me.mnuAutoDownloadOdds.Name = "mnuAutoDownloadOdds"
        Me.mnuAutoDownloadOdds.Text = "Auto Download Odds"
        Me.mnuAutoFillPayouts.Name = "mnuAutoFillPayouts"
        Me.mnuAutoFillPayouts.Text = "Auto Fill Payouts"
        Me.mnuAutoFillWinProbs.Name = "mnuAutoFillWinProbs"
        Me.mnuAutoFillWinProbs.Text = "Auto Fill Win Probs"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator7, Me.mnuProlinePlayer, Me.mnuWebSupport, Me.mnuBugReport, Me.ToolStripSeparator13, Me.mnuRegister, Me.toolStripSeparator5, Me.mnuWhatsNew, Me.mnuAbout})
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Text = "&Index"
        Me.IndexToolStripMenuItem.Visible = False
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        Me.mnuProlinePlayer.Name = "mnuProlinePlayer"
        Me.mnuProlinePlayer.Text = "&ProlinePlayer"
        Me.mnuWebSupport.Name = "mnuWebSupport"
        Me.mnuWebSupport.Text = "&Web Support"
        Me.mnuBugReport.Name = "mnuBugReport"
        Me.mnuBugReport.Text = "&Bug Report"
        Me.mnuRegister.Name = "mnuRegister"
        Me.mnuRegister.Text = "&Register"
        Me.mnuWhatsNew.Name = "mnuWhatsNew"
        Me.mnuWhatsNew.Text = "&What's New"
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.ReadOnly = True
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(60, 23)
        Me.ToolStripTextBox1.Text = "Bankroll"
        '
        'txtBankroll
        '
        Me.txtBankroll.Name = "txtBankroll"
        Me.txtBankroll.Size = New System.Drawing.Size(70, 23)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.ReadOnly = True
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(50, 23)
        Me.ToolStripTextBox2.Text = "Adjust"
        '
        'txtBankrollAdjust
        '
        Me.txtBankrollAdjust.Name = "txtBankrollAdjust"
        Me.txtBankrollAdjust.Size = New System.Drawing.Size(40, 23)
        '
        'timerFlashStatusPanel
        '
        Me.timerFlashStatusPanel.Interval = 500
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "TabPage2"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "Plays files (*.set)|*.set|All files (*.*)|*.*"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "set"
        Me.SaveFileDialog.Filter = "Plays files (*.set)|*.set|All files (*.*)|*.*"
        '
        'frmParlayMaker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = Global.ProlineParlayMaker.My.Resources.Resources.PLP_Icon
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmParlayMaker"
        Me.Text = "Proline Parlay Maker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPointSpread As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabTotals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAddTabOntario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestern As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseOtherTabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRenameTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUseLongTabNames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlays As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlaysNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlaysRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByEdge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGeneratePlayList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTodayAsKey As System.Windows.Forms.ToolStripMenuItem
    ' The tabs' classes, 1-based, in tab-page order.
    Friend colProlineClasses As New Collection

    Friend WithEvents mnuSetNegativeEvAsFiller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearListFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExcludeWeakPluses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcludePlpSportsbook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcludeTeamPlayer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlays As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyPrintOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsBetSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsPayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsWinProb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsEdge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsExpectedWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListDisplayOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoBetSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoPayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoWinProb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoEdge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoExpectedWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySortOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlayAutoSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuParSortDateTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortGameNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortWager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortPayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortWinProb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortEdge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParSortExWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuParlaysSortNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuParlaySizeByPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlaySize9 As System.Windows.Forms.ToolStripMenuItem

End Class
