<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProlineClass
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.staProvince = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staLotteryType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staTotalPlays = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staTotalKeys = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staTotalParlays = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staTotalWagered = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staStatusReport = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.cmsPlaysList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPlays_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPlays_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsPlays_SortByTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPlays_SortByNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPlays_SortByEdge = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsResetPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsMaximumPayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint100Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint300Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint600Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint999Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint2000Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrint3000Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintNoPayoutMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintColumn1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintColumn2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPrintColumn3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsPrintRandom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip_PC = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPlays = New System.Windows.Forms.TextBox()
        Me.txtMinPlayWinEx = New System.Windows.Forms.TextBox()
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.grpPlayItems = New System.Windows.Forms.GroupBox()
        Me.cmdListRefresh = New System.Windows.Forms.Button()
        Me.cmdListClear = New System.Windows.Forms.Button()
        Me.cmdListAdd = New System.Windows.Forms.Button()
        Me.pnlPlayList = New System.Windows.Forms.Panel()
        Me.pnlListView = New System.Windows.Forms.Panel()
        Me.tcPrint = New System.Windows.Forms.TabControl()
        Me.tabPrint = New System.Windows.Forms.TabPage()
        Me.tabSummary = New System.Windows.Forms.TabPage()
        Me.btnRefreshSummary = New System.Windows.Forms.Button()
        Me.txtParlaySummary = New System.Windows.Forms.TextBox()
        Me.tabLLE = New System.Windows.Forms.TabPage()
        Me.lboxLLES = New System.Windows.Forms.ListBox()
        Me.cmsLleList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClearLleList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnLleAdd = New System.Windows.Forms.Button()
        Me.txtNewLle = New System.Windows.Forms.TextBox()
        Me.grpGenerateList = New System.Windows.Forms.GroupBox()
        Me.cmdGeneratePlayList = New System.Windows.Forms.Button()
        Me.grpBetSizeOptions = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtKellyPresetTotal = New System.Windows.Forms.TextBox()
        Me.txtBetAdjustFactor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboParlayBetSizes = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFixedTotalBets = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFixedBetSize = New System.Windows.Forms.TextBox()
        Me.grpBoxGames = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BoxOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox2Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox3Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox4Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox5Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox6Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox7Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBox8Teams = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptimizeBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSkipBoxFor2Wager = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkBoxGames = New System.Windows.Forms.CheckBox()
        Me.txtBoxedGame = New System.Windows.Forms.TextBox()
        Me.staAccessLevel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip.SuspendLayout()
        Me.cmsPlaysList.SuspendLayout()
        Me.cmsPrintMenu.SuspendLayout()
        Me.grpPlayItems.SuspendLayout()
        Me.tcPrint.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me.tabLLE.SuspendLayout()
        Me.cmsLleList.SuspendLayout()
        Me.grpGenerateList.SuspendLayout()
        Me.grpBetSizeOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.grpBoxGames.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.NavajoWhite
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staProvince, Me.staLotteryType, Me.staTotalPlays, Me.staTotalKeys, Me.staTotalParlays, Me.staTotalWagered, Me.staAccessLevel, Me.staStatusReport})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 604)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(962, 23)
        Me.StatusStrip.TabIndex = 42
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'staProvince
        '
        Me.staProvince.AutoSize = False
        Me.staProvince.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staProvince.Name = "staProvince"
        Me.staProvince.Size = New System.Drawing.Size(80, 17)
        Me.staProvince.Text = "Ontario"
        '
        'staLotteryType
        '
        Me.staLotteryType.AutoSize = False
        Me.staLotteryType.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staLotteryType.Name = "staLotteryType"
        Me.staLotteryType.Size = New System.Drawing.Size(80, 17)
        Me.staLotteryType.Text = "Proline"
        '
        'staTotalPlays
        '
        Me.staTotalPlays.AutoSize = False
        Me.staTotalPlays.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staTotalPlays.Name = "staTotalPlays"
        Me.staTotalPlays.Size = New System.Drawing.Size(80, 17)
        Me.staTotalPlays.Text = "Plays : "
        '
        'staTotalKeys
        '
        Me.staTotalKeys.AutoSize = False
        Me.staTotalKeys.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staTotalKeys.Name = "staTotalKeys"
        Me.staTotalKeys.Size = New System.Drawing.Size(60, 17)
        Me.staTotalKeys.Text = "Keys :"
        '
        'staTotalParlays
        '
        Me.staTotalParlays.AutoSize = False
        Me.staTotalParlays.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staTotalParlays.Name = "staTotalParlays"
        Me.staTotalParlays.Size = New System.Drawing.Size(130, 17)
        Me.staTotalParlays.Text = "Parlays :"
        '
        'staTotalWagered
        '
        Me.staTotalWagered.AutoSize = False
        Me.staTotalWagered.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staTotalWagered.Name = "staTotalWagered"
        Me.staTotalWagered.Size = New System.Drawing.Size(130, 17)
        Me.staTotalWagered.Text = "Wagered :"
        Me.staTotalWagered.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'staStatusReport
        '
        Me.staStatusReport.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.staStatusReport.Name = "staStatusReport"
        Me.staStatusReport.Size = New System.Drawing.Size(303, 17)
        Me.staStatusReport.Spring = True
        '
        'cmsPlaysList
        '
        Me.cmsPlaysList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPlays_Refresh, Me.cmsPlays_Clear, Me.ToolStripSeparator2, Me.cmsPlays_SortByTime, Me.cmsPlays_SortByNumber, Me.cmsPlays_SortByEdge})
        Me.cmsPlaysList.Name = "cmsPlaysList"
        Me.cmsPlaysList.Size = New System.Drawing.Size(176, 120)
        '
        'cmsPlays_Refresh
        '
        Me.cmsPlays_Refresh.Name = "cmsPlays_Refresh"
        Me.cmsPlays_Refresh.Size = New System.Drawing.Size(175, 22)
        Me.cmsPlays_Refresh.Text = "Refresh"
        '
        'cmsPlays_Clear
        '
        Me.cmsPlays_Clear.Name = "cmsPlays_Clear"
        Me.cmsPlays_Clear.Size = New System.Drawing.Size(175, 22)
        Me.cmsPlays_Clear.Text = "Clear"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'cmsPlays_SortByTime
        '
        Me.cmsPlays_SortByTime.Name = "cmsPlays_SortByTime"
        Me.cmsPlays_SortByTime.Size = New System.Drawing.Size(175, 22)
        Me.cmsPlays_SortByTime.Text = "Sort By Time"
        '
        'cmsPlays_SortByNumber
        '
        Me.cmsPlays_SortByNumber.Name = "cmsPlays_SortByNumber"
        Me.cmsPlays_SortByNumber.Size = New System.Drawing.Size(175, 22)
        Me.cmsPlays_SortByNumber.Text = "Sort By Number"
        '
        'cmsPlays_SortByEdge
        '
        Me.cmsPlays_SortByEdge.Name = "cmsPlays_SortByEdge"
        Me.cmsPlays_SortByEdge.Size = New System.Drawing.Size(175, 22)
        Me.cmsPlays_SortByEdge.Text = "Sort By Player Edge"
        '
        'cmsPrintMenu
        '
        Me.cmsPrintMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsResetPrint, Me.ToolStripSeparator1, Me.cmsMaximumPayout, Me.cmsPrintColumn, Me.ToolStripSeparator3, Me.cmsPrintRandom})
        Me.cmsPrintMenu.Name = "cmsPrintQuebec"
        Me.cmsPrintMenu.Size = New System.Drawing.Size(181, 104)
        '
        'cmsResetPrint
        '
        Me.cmsResetPrint.Name = "cmsResetPrint"
        Me.cmsResetPrint.Size = New System.Drawing.Size(180, 22)
        Me.cmsResetPrint.Text = "Reset Print Project"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'cmsMaximumPayout
        '
        Me.cmsMaximumPayout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPrint100Max, Me.cmsPrint300Max, Me.cmsPrint600Max, Me.cmsPrint999Max, Me.cmsPrint2000Max, Me.cmsPrint3000Max, Me.cmsPrintNoPayoutMax})
        Me.cmsMaximumPayout.Name = "cmsMaximumPayout"
        Me.cmsMaximumPayout.Size = New System.Drawing.Size(180, 22)
        Me.cmsMaximumPayout.Text = "Maximum Payout"
        '
        'cmsPrint100Max
        '
        Me.cmsPrint100Max.Name = "cmsPrint100Max"
        Me.cmsPrint100Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint100Max.Text = " 100 Maximum"
        '
        'cmsPrint300Max
        '
        Me.cmsPrint300Max.Name = "cmsPrint300Max"
        Me.cmsPrint300Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint300Max.Text = " 300 Maximum"
        '
        'cmsPrint600Max
        '
        Me.cmsPrint600Max.Name = "cmsPrint600Max"
        Me.cmsPrint600Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint600Max.Text = " 600 Maximum"
        '
        'cmsPrint999Max
        '
        Me.cmsPrint999Max.Name = "cmsPrint999Max"
        Me.cmsPrint999Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint999Max.Text = " 999 Maximum"
        '
        'cmsPrint2000Max
        '
        Me.cmsPrint2000Max.Name = "cmsPrint2000Max"
        Me.cmsPrint2000Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint2000Max.Text = "2000 Maximum"
        '
        'cmsPrint3000Max
        '
        Me.cmsPrint3000Max.Name = "cmsPrint3000Max"
        Me.cmsPrint3000Max.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrint3000Max.Text = "3000 Maximum"
        '
        'cmsPrintNoPayoutMax
        '
        Me.cmsPrintNoPayoutMax.Name = "cmsPrintNoPayoutMax"
        Me.cmsPrintNoPayoutMax.Size = New System.Drawing.Size(165, 22)
        Me.cmsPrintNoPayoutMax.Text = "No Payout Limits"
        '
        'cmsPrintColumn
        '
        Me.cmsPrintColumn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPrintColumn1, Me.cmsPrintColumn2, Me.cmsPrintColumn3})
        Me.cmsPrintColumn.Name = "cmsPrintColumn"
        Me.cmsPrintColumn.Size = New System.Drawing.Size(180, 22)
        Me.cmsPrintColumn.Text = "Print Column"
        '
        'cmsPrintColumn1
        '
        Me.cmsPrintColumn1.Name = "cmsPrintColumn1"
        Me.cmsPrintColumn1.Size = New System.Drawing.Size(187, 22)
        Me.cmsPrintColumn1.Text = "Print Using Column 1"
        '
        'cmsPrintColumn2
        '
        Me.cmsPrintColumn2.Name = "cmsPrintColumn2"
        Me.cmsPrintColumn2.Size = New System.Drawing.Size(187, 22)
        Me.cmsPrintColumn2.Text = "Print Using Column 2"
        '
        'cmsPrintColumn3
        '
        Me.cmsPrintColumn3.Name = "cmsPrintColumn3"
        Me.cmsPrintColumn3.Size = New System.Drawing.Size(187, 22)
        Me.cmsPrintColumn3.Text = "Print Using Column 3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'cmsPrintRandom
        '
        Me.cmsPrintRandom.Name = "cmsPrintRandom"
        Me.cmsPrintRandom.Size = New System.Drawing.Size(180, 22)
        Me.cmsPrintRandom.Text = "Random Print Order"
        '
        'txtPlays
        '
        Me.txtPlays.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlays.Location = New System.Drawing.Point(209, 330)
        Me.txtPlays.Name = "txtPlays"
        Me.txtPlays.Size = New System.Drawing.Size(48, 20)
        Me.txtPlays.TabIndex = 20
        Me.ToolTip_PC.SetToolTip(Me.txtPlays, "Enter new play descriptiom")
        '
        'txtMinPlayWinEx
        '
        Me.txtMinPlayWinEx.Location = New System.Drawing.Point(174, 14)
        Me.txtMinPlayWinEx.Name = "txtMinPlayWinEx"
        Me.txtMinPlayWinEx.Size = New System.Drawing.Size(36, 20)
        Me.txtMinPlayWinEx.TabIndex = 2
        Me.txtMinPlayWinEx.Text = "-3"
        Me.ToolTip_PC.SetToolTip(Me.txtMinPlayWinEx, "Minimum Player Edge")
        '
        'dtStartTime
        '
        Me.dtStartTime.CustomFormat = "MM/dd  hh:mm tt"
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(21, 14)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.Size = New System.Drawing.Size(118, 20)
        Me.dtStartTime.TabIndex = 0
        Me.dtStartTime.TabStop = False
        Me.ToolTip_PC.SetToolTip(Me.dtStartTime, "Earliest game start time")
        '
        'grpPlayItems
        '
        Me.grpPlayItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPlayItems.Controls.Add(Me.cmdListRefresh)
        Me.grpPlayItems.Controls.Add(Me.cmdListClear)
        Me.grpPlayItems.Controls.Add(Me.cmdListAdd)
        Me.grpPlayItems.Controls.Add(Me.txtPlays)
        Me.grpPlayItems.Controls.Add(Me.pnlPlayList)
        Me.grpPlayItems.Location = New System.Drawing.Point(8, 7)
        Me.grpPlayItems.Name = "grpPlayItems"
        Me.grpPlayItems.Size = New System.Drawing.Size(341, 362)
        Me.grpPlayItems.TabIndex = 45
        Me.grpPlayItems.TabStop = False
        Me.grpPlayItems.Text = "Play Items"
        '
        'cmdListRefresh
        '
        Me.cmdListRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdListRefresh.BackColor = System.Drawing.Color.Snow
        Me.cmdListRefresh.Location = New System.Drawing.Point(94, 330)
        Me.cmdListRefresh.Name = "cmdListRefresh"
        Me.cmdListRefresh.Size = New System.Drawing.Size(63, 24)
        Me.cmdListRefresh.TabIndex = 23
        Me.cmdListRefresh.Text = "Refresh"
        Me.cmdListRefresh.UseVisualStyleBackColor = False
        '
        'cmdListClear
        '
        Me.cmdListClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdListClear.BackColor = System.Drawing.Color.Snow
        Me.cmdListClear.Location = New System.Drawing.Point(21, 329)
        Me.cmdListClear.Name = "cmdListClear"
        Me.cmdListClear.Size = New System.Drawing.Size(63, 24)
        Me.cmdListClear.TabIndex = 22
        Me.cmdListClear.Text = "Clear"
        Me.cmdListClear.UseVisualStyleBackColor = False
        '
        'cmdListAdd
        '
        Me.cmdListAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdListAdd.BackColor = System.Drawing.Color.Snow
        Me.cmdListAdd.Location = New System.Drawing.Point(259, 329)
        Me.cmdListAdd.Name = "cmdListAdd"
        Me.cmdListAdd.Size = New System.Drawing.Size(70, 24)
        Me.cmdListAdd.TabIndex = 21
        Me.cmdListAdd.Text = "Add"
        Me.cmdListAdd.UseVisualStyleBackColor = False
        '
        'pnlPlayList
        '
        Me.pnlPlayList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlPlayList.AutoScroll = True
        Me.pnlPlayList.BackColor = System.Drawing.Color.PaleGreen
        Me.pnlPlayList.ContextMenuStrip = Me.cmsPlaysList
        Me.pnlPlayList.Location = New System.Drawing.Point(12, 19)
        Me.pnlPlayList.Name = "pnlPlayList"
        Me.pnlPlayList.Size = New System.Drawing.Size(319, 299)
        Me.pnlPlayList.TabIndex = 19
        '
        'pnlListView
        '
        Me.pnlListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlListView.Location = New System.Drawing.Point(362, 12)
        Me.pnlListView.Name = "pnlListView"
        Me.pnlListView.Size = New System.Drawing.Size(394, 581)
        Me.pnlListView.TabIndex = 46
        '
        'tcPrint
        '
        Me.tcPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcPrint.Controls.Add(Me.tabPrint)
        Me.tcPrint.Controls.Add(Me.tabSummary)
        Me.tcPrint.Controls.Add(Me.tabLLE)
        Me.tcPrint.Location = New System.Drawing.Point(771, 7)
        Me.tcPrint.Name = "tcPrint"
        Me.tcPrint.SelectedIndex = 0
        Me.tcPrint.Size = New System.Drawing.Size(178, 586)
        Me.tcPrint.TabIndex = 47
        '
        'tabPrint
        '
        Me.tabPrint.BackColor = System.Drawing.Color.MintCream
        Me.tabPrint.ContextMenuStrip = Me.cmsPrintMenu
        Me.tabPrint.Location = New System.Drawing.Point(4, 22)
        Me.tabPrint.Name = "tabPrint"
        Me.tabPrint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPrint.Size = New System.Drawing.Size(170, 560)
        Me.tabPrint.TabIndex = 0
        Me.tabPrint.Text = "Print"
        Me.tabPrint.UseVisualStyleBackColor = True
        '
        'tabSummary
        '
        Me.tabSummary.BackColor = System.Drawing.Color.MintCream
        Me.tabSummary.Controls.Add(Me.btnRefreshSummary)
        Me.tabSummary.Controls.Add(Me.txtParlaySummary)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSummary.Size = New System.Drawing.Size(170, 560)
        Me.tabSummary.TabIndex = 1
        Me.tabSummary.Text = "Summary"
        Me.tabSummary.UseVisualStyleBackColor = True
        '
        'btnRefreshSummary
        '
        Me.btnRefreshSummary.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRefreshSummary.Location = New System.Drawing.Point(43, 517)
        Me.btnRefreshSummary.Name = "btnRefreshSummary"
        Me.btnRefreshSummary.Size = New System.Drawing.Size(84, 24)
        Me.btnRefreshSummary.TabIndex = 1
        Me.btnRefreshSummary.Text = "Refresh"
        Me.btnRefreshSummary.UseVisualStyleBackColor = True
        '
        'txtParlaySummary
        '
        Me.txtParlaySummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtParlaySummary.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParlaySummary.Location = New System.Drawing.Point(6, 6)
        Me.txtParlaySummary.Multiline = True
        Me.txtParlaySummary.Name = "txtParlaySummary"
        Me.txtParlaySummary.ReadOnly = True
        Me.txtParlaySummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtParlaySummary.Size = New System.Drawing.Size(158, 497)
        Me.txtParlaySummary.TabIndex = 0
        Me.txtParlaySummary.TabStop = False
        '
        'tabLLE
        '
        Me.tabLLE.Controls.Add(Me.lboxLLES)
        Me.tabLLE.Controls.Add(Me.btnLleAdd)
        Me.tabLLE.Controls.Add(Me.txtNewLle)
        Me.tabLLE.Location = New System.Drawing.Point(4, 22)
        Me.tabLLE.Name = "tabLLE"
        Me.tabLLE.Size = New System.Drawing.Size(170, 560)
        Me.tabLLE.TabIndex = 2
        Me.tabLLE.Text = "LLEs"
        Me.tabLLE.UseVisualStyleBackColor = True
        '
        'lboxLLES
        '
        Me.lboxLLES.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lboxLLES.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lboxLLES.ContextMenuStrip = Me.cmsLleList
        Me.lboxLLES.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboxLLES.FormattingEnabled = True
        Me.lboxLLES.HorizontalScrollbar = True
        Me.lboxLLES.ItemHeight = 14
        Me.lboxLLES.Location = New System.Drawing.Point(3, 6)
        Me.lboxLLES.Name = "lboxLLES"
        Me.lboxLLES.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lboxLLES.Size = New System.Drawing.Size(164, 494)
        Me.lboxLLES.TabIndex = 4
        '
        'cmsLleList
        '
        Me.cmsLleList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveItems, Me.ToolStripSeparator6, Me.mnuClearLleList})
        Me.cmsLleList.Name = "cmsLleList"
        Me.cmsLleList.Size = New System.Drawing.Size(205, 54)
        '
        'mnuRemoveItems
        '
        Me.mnuRemoveItems.Name = "mnuRemoveItems"
        Me.mnuRemoveItems.Size = New System.Drawing.Size(204, 22)
        Me.mnuRemoveItems.Text = "Remove Selected Item(s)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(201, 6)
        '
        'mnuClearLleList
        '
        Me.mnuClearLleList.Name = "mnuClearLleList"
        Me.mnuClearLleList.Size = New System.Drawing.Size(204, 22)
        Me.mnuClearLleList.Text = "Clear List"
        '
        'btnLleAdd
        '
        Me.btnLleAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLleAdd.Location = New System.Drawing.Point(126, 518)
        Me.btnLleAdd.Name = "btnLleAdd"
        Me.btnLleAdd.Size = New System.Drawing.Size(41, 23)
        Me.btnLleAdd.TabIndex = 3
        Me.btnLleAdd.Text = "Add"
        Me.btnLleAdd.UseVisualStyleBackColor = True
        '
        'txtNewLle
        '
        Me.txtNewLle.AcceptsReturn = True
        Me.txtNewLle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNewLle.Location = New System.Drawing.Point(3, 507)
        Me.txtNewLle.Multiline = True
        Me.txtNewLle.Name = "txtNewLle"
        Me.txtNewLle.Size = New System.Drawing.Size(117, 47)
        Me.txtNewLle.TabIndex = 2
        Me.txtNewLle.WordWrap = False
        '
        'grpGenerateList
        '
        Me.grpGenerateList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpGenerateList.Controls.Add(Me.cmdGeneratePlayList)
        Me.grpGenerateList.Controls.Add(Me.txtMinPlayWinEx)
        Me.grpGenerateList.Controls.Add(Me.dtStartTime)
        Me.grpGenerateList.Location = New System.Drawing.Point(8, 423)
        Me.grpGenerateList.Name = "grpGenerateList"
        Me.grpGenerateList.Size = New System.Drawing.Size(341, 42)
        Me.grpGenerateList.TabIndex = 48
        Me.grpGenerateList.TabStop = False
        Me.grpGenerateList.Text = "Generate Play List"
        '
        'cmdGeneratePlayList
        '
        Me.cmdGeneratePlayList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeneratePlayList.Location = New System.Drawing.Point(243, 12)
        Me.cmdGeneratePlayList.Name = "cmdGeneratePlayList"
        Me.cmdGeneratePlayList.Size = New System.Drawing.Size(60, 23)
        Me.cmdGeneratePlayList.TabIndex = 4
        Me.cmdGeneratePlayList.Text = "Start"
        Me.cmdGeneratePlayList.UseVisualStyleBackColor = False
        '
        'grpBetSizeOptions
        '
        Me.grpBetSizeOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpBetSizeOptions.Controls.Add(Me.GroupBox3)
        Me.grpBetSizeOptions.Controls.Add(Me.cboParlayBetSizes)
        Me.grpBetSizeOptions.Controls.Add(Me.GroupBox6)
        Me.grpBetSizeOptions.Location = New System.Drawing.Point(8, 471)
        Me.grpBetSizeOptions.Name = "grpBetSizeOptions"
        Me.grpBetSizeOptions.Size = New System.Drawing.Size(341, 122)
        Me.grpBetSizeOptions.TabIndex = 49
        Me.grpBetSizeOptions.TabStop = False
        Me.grpBetSizeOptions.Text = "Bet Sizes Options"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.Controls.Add(Me.txtKellyPresetTotal)
        Me.GroupBox3.Controls.Add(Me.txtBetAdjustFactor)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(174, 46)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(155, 65)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kelly Wagers"
        '
        'txtKellyPresetTotal
        '
        Me.txtKellyPresetTotal.Location = New System.Drawing.Point(98, 15)
        Me.txtKellyPresetTotal.Name = "txtKellyPresetTotal"
        Me.txtKellyPresetTotal.Size = New System.Drawing.Size(48, 20)
        Me.txtKellyPresetTotal.TabIndex = 1
        Me.txtKellyPresetTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBetAdjustFactor
        '
        Me.txtBetAdjustFactor.Location = New System.Drawing.Point(98, 37)
        Me.txtBetAdjustFactor.Name = "txtBetAdjustFactor"
        Me.txtBetAdjustFactor.Size = New System.Drawing.Size(48, 20)
        Me.txtBetAdjustFactor.TabIndex = 2
        Me.txtBetAdjustFactor.Text = "1"
        Me.txtBetAdjustFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Max Total Bets"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Bet Adjust Factor"
        '
        'cboParlayBetSizes
        '
        Me.cboParlayBetSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParlayBetSizes.FormattingEnabled = True
        Me.cboParlayBetSizes.Items.AddRange(New Object() {"Leave Bets Blank", "By Fixed Bet Size", "By Fixed Total Bets", "Kelly Criterion (PLP Method)", "Kelly Criterion (Not Adjusted)"})
        Me.cboParlayBetSizes.Location = New System.Drawing.Point(91, 18)
        Me.cboParlayBetSizes.Name = "cboParlayBetSizes"
        Me.cboParlayBetSizes.Size = New System.Drawing.Size(177, 21)
        Me.cboParlayBetSizes.TabIndex = 6
        Me.cboParlayBetSizes.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.txtFixedTotalBets)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txtFixedBetSize)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(155, 65)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Straight Wagers"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 40)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Fixed Bets Total"
        '
        'txtFixedTotalBets
        '
        Me.txtFixedTotalBets.Location = New System.Drawing.Point(98, 37)
        Me.txtFixedTotalBets.Name = "txtFixedTotalBets"
        Me.txtFixedTotalBets.Size = New System.Drawing.Size(48, 20)
        Me.txtFixedTotalBets.TabIndex = 10
        Me.txtFixedTotalBets.Text = "100"
        Me.txtFixedTotalBets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fixed Bet Size"
        '
        'txtFixedBetSize
        '
        Me.txtFixedBetSize.Location = New System.Drawing.Point(98, 15)
        Me.txtFixedBetSize.Name = "txtFixedBetSize"
        Me.txtFixedBetSize.Size = New System.Drawing.Size(48, 20)
        Me.txtFixedBetSize.TabIndex = 8
        Me.txtFixedBetSize.Text = "10"
        Me.txtFixedBetSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBoxGames
        '
        Me.grpBoxGames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpBoxGames.Controls.Add(Me.MenuStrip1)
        Me.grpBoxGames.Controls.Add(Me.chkBoxGames)
        Me.grpBoxGames.Controls.Add(Me.txtBoxedGame)
        Me.grpBoxGames.Location = New System.Drawing.Point(8, 375)
        Me.grpBoxGames.Name = "grpBoxGames"
        Me.grpBoxGames.Size = New System.Drawing.Size(341, 42)
        Me.grpBoxGames.TabIndex = 50
        Me.grpBoxGames.TabStop = False
        Me.grpBoxGames.Text = "Boxing Additional Games"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(8, 8)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoxOptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(110, 16)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(130, 20)
        Me.MenuStrip1.TabIndex = 65
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BoxOptionsToolStripMenuItem
        '
        Me.BoxOptionsToolStripMenuItem.AutoSize = False
        Me.BoxOptionsToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BoxOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBox2Teams, Me.mnuBox3Teams, Me.mnuBox4Teams, Me.mnuBox5Teams, Me.mnuBox6Teams, Me.mnuBox7Teams, Me.mnuBox8Teams, Me.ToolStripSeparator4, Me.mnuOptimizeBox, Me.ToolStripSeparator5, Me.mnuSkipBoxFor2Wager})
        Me.BoxOptionsToolStripMenuItem.Name = "BoxOptionsToolStripMenuItem"
        Me.BoxOptionsToolStripMenuItem.Size = New System.Drawing.Size(120, 24)
        Me.BoxOptionsToolStripMenuItem.Text = "Box Options     ^"
        '
        'mnuBox2Teams
        '
        Me.mnuBox2Teams.Checked = True
        Me.mnuBox2Teams.CheckOnClick = True
        Me.mnuBox2Teams.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuBox2Teams.Name = "mnuBox2Teams"
        Me.mnuBox2Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox2Teams.Text = "Box Up 2 Teams"
        '
        'mnuBox3Teams
        '
        Me.mnuBox3Teams.CheckOnClick = True
        Me.mnuBox3Teams.Name = "mnuBox3Teams"
        Me.mnuBox3Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox3Teams.Text = "Box Up 3 Teams"
        '
        'mnuBox4Teams
        '
        Me.mnuBox4Teams.CheckOnClick = True
        Me.mnuBox4Teams.Name = "mnuBox4Teams"
        Me.mnuBox4Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox4Teams.Text = "Box Up 4 Teams"
        '
        'mnuBox5Teams
        '
        Me.mnuBox5Teams.CheckOnClick = True
        Me.mnuBox5Teams.Name = "mnuBox5Teams"
        Me.mnuBox5Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox5Teams.Text = "Box Up 5 Teams"
        '
        'mnuBox6Teams
        '
        Me.mnuBox6Teams.Checked = True
        Me.mnuBox6Teams.CheckOnClick = True
        Me.mnuBox6Teams.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuBox6Teams.Name = "mnuBox6Teams"
        Me.mnuBox6Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox6Teams.Text = "Box Up 6 Teams"
        '
        'mnuBox7Teams
        '
        Me.mnuBox7Teams.CheckOnClick = True
        Me.mnuBox7Teams.Name = "mnuBox7Teams"
        Me.mnuBox7Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox7Teams.Text = "Box Up 7 Teams"
        '
        'mnuBox8Teams
        '
        Me.mnuBox8Teams.CheckOnClick = True
        Me.mnuBox8Teams.Name = "mnuBox8Teams"
        Me.mnuBox8Teams.Size = New System.Drawing.Size(190, 22)
        Me.mnuBox8Teams.Text = "Box Up 8 Teams"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(187, 6)
        '
        'mnuOptimizeBox
        '
        Me.mnuOptimizeBox.CheckOnClick = True
        Me.mnuOptimizeBox.Name = "mnuOptimizeBox"
        Me.mnuOptimizeBox.Size = New System.Drawing.Size(190, 22)
        Me.mnuOptimizeBox.Text = "Optimize Boxing"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(187, 6)
        '
        'mnuSkipBoxFor2Wager
        '
        Me.mnuSkipBoxFor2Wager.CheckOnClick = True
        Me.mnuSkipBoxFor2Wager.Name = "mnuSkipBoxFor2Wager"
        Me.mnuSkipBoxFor2Wager.Size = New System.Drawing.Size(190, 22)
        Me.mnuSkipBoxFor2Wager.Text = "Skip Box For $2 Wager"
        '
        'chkBoxGames
        '
        Me.chkBoxGames.AutoSize = True
        Me.chkBoxGames.Checked = True
        Me.chkBoxGames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxGames.Location = New System.Drawing.Point(11, 18)
        Me.chkBoxGames.Name = "chkBoxGames"
        Me.chkBoxGames.Size = New System.Drawing.Size(80, 17)
        Me.chkBoxGames.TabIndex = 64
        Me.chkBoxGames.Text = "Box Games"
        Me.chkBoxGames.UseVisualStyleBackColor = True
        '
        'txtBoxedGame
        '
        Me.txtBoxedGame.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBoxedGame.Location = New System.Drawing.Point(268, 16)
        Me.txtBoxedGame.Name = "txtBoxedGame"
        Me.txtBoxedGame.Size = New System.Drawing.Size(61, 20)
        Me.txtBoxedGame.TabIndex = 63
        '
        'staAccessLevel
        '
        Me.staAccessLevel.AutoSize = False
        Me.staAccessLevel.Name = "staAccessLevel"
        Me.staAccessLevel.Size = New System.Drawing.Size(160, 18)
        Me.staAccessLevel.Text = "Access Level"
        '
        'ProlineClass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.Controls.Add(Me.grpBoxGames)
        Me.Controls.Add(Me.grpBetSizeOptions)
        Me.Controls.Add(Me.grpGenerateList)
        Me.Controls.Add(Me.tcPrint)
        Me.Controls.Add(Me.pnlListView)
        Me.Controls.Add(Me.grpPlayItems)
        Me.Controls.Add(Me.StatusStrip)
        Me.Name = "ProlineClass"
        Me.Size = New System.Drawing.Size(962, 627)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.cmsPlaysList.ResumeLayout(False)
        Me.cmsPrintMenu.ResumeLayout(False)
        Me.grpPlayItems.ResumeLayout(False)
        Me.grpPlayItems.PerformLayout()
        Me.tcPrint.ResumeLayout(False)
        Me.tabSummary.ResumeLayout(False)
        Me.tabSummary.PerformLayout()
        Me.tabLLE.ResumeLayout(False)
        Me.tabLLE.PerformLayout()
        Me.cmsLleList.ResumeLayout(False)
        Me.grpGenerateList.ResumeLayout(False)
        Me.grpGenerateList.PerformLayout()
        Me.grpBetSizeOptions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.grpBoxGames.ResumeLayout(False)
        Me.grpBoxGames.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents staProvince As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staLotteryType As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staTotalPlays As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staTotalKeys As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staTotalParlays As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staTotalWagered As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staStatusReport As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmsPlaysList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsPlays_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPlays_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPlays_SortByTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPlays_SortByNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPlays_SortByEdge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsResetPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsMaximumPayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint100Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint300Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint600Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint999Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint2000Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrint3000Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintNoPayoutMax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintColumn1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintColumn2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPrintColumn3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPrintRandom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip_PC As System.Windows.Forms.ToolTip
    Friend WithEvents grpPlayItems As System.Windows.Forms.GroupBox
    Friend WithEvents cmdListRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdListClear As System.Windows.Forms.Button
    Friend WithEvents cmdListAdd As System.Windows.Forms.Button
    Friend WithEvents txtPlays As System.Windows.Forms.TextBox
    Friend WithEvents pnlPlayList As System.Windows.Forms.Panel
    Friend WithEvents pnlListView As System.Windows.Forms.Panel
    Friend WithEvents tcPrint As System.Windows.Forms.TabControl
    Friend WithEvents tabPrint As System.Windows.Forms.TabPage
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents btnRefreshSummary As System.Windows.Forms.Button
    Friend WithEvents txtParlaySummary As System.Windows.Forms.TextBox
    Friend WithEvents grpGenerateList As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGeneratePlayList As System.Windows.Forms.Button
    Friend WithEvents txtMinPlayWinEx As System.Windows.Forms.TextBox
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpBetSizeOptions As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtKellyPresetTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtBetAdjustFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboParlayBetSizes As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFixedTotalBets As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFixedBetSize As System.Windows.Forms.TextBox
    Friend WithEvents grpBoxGames As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoxGames As System.Windows.Forms.CheckBox
    Friend WithEvents txtBoxedGame As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BoxOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox3Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox4Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox7Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox8Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSkipBoxFor2Wager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox2Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox6Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBox5Teams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptimizeBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabLLE As System.Windows.Forms.TabPage
    Friend WithEvents btnLleAdd As System.Windows.Forms.Button
    Friend WithEvents txtNewLle As System.Windows.Forms.TextBox
    Friend WithEvents lboxLLES As System.Windows.Forms.ListBox
    Friend WithEvents cmsLleList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemoveItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClearLleList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents staAccessLevel As System.Windows.Forms.ToolStripStatusLabel

End Class
