Partial Class frmParlayMaker
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuOptionsPayAverage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoPayAverage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLdoBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestProps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Cbb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Cfb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Mlb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Nfl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_OLG_Nhl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC_bb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC_bkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC_ftb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC_glf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabPS_WCLC_hky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread_Cbb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread_Cfb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread_Mlb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread_Nfl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntPointSpread_Nhl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS_bb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS_bkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS_ftb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS_glf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabWestPS_hky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTabOntProps_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddNewTabProps_OLG_3 As System.Windows.Forms.ToolStripMenuItem
End Class
