Partial Class frmParlayMaker
    Inherits System.Windows.Forms.Form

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
