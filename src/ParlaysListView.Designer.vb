<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParlaysListView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParlaysListView))
        Me.lvParlays = New System.Windows.Forms.ListView()
        Me.colParlays = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColBetSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPayout = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colWinprob = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colEdge = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colExpectedWin = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboParlaysAction = New System.Windows.Forms.ComboBox()
        Me.cboSelectParlays = New System.Windows.Forms.ComboBox()
        Me.txtSelectParlays = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdParlay = New System.Windows.Forms.Button()
        Me.txParlayMinEx = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListViewMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuParlayListDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlayEditBetSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuParlayListCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParlayListPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ListViewMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvParlays
        '
        Me.lvParlays.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvParlays.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colParlays, Me.ColBetSize, Me.colPayout, Me.colWinprob, Me.colEdge, Me.colExpectedWin})
        Me.lvParlays.ContextMenuStrip = Me.ListViewMenu
        Me.lvParlays.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvParlays.FullRowSelect = True
        Me.lvParlays.Location = New System.Drawing.Point(3, 0)
        Me.lvParlays.Name = "lvParlays"
        Me.lvParlays.ShowItemToolTips = True
        Me.lvParlays.Size = New System.Drawing.Size(431, 397)
        Me.lvParlays.TabIndex = 25
        Me.lvParlays.UseCompatibleStateImageBehavior = False
        Me.lvParlays.View = System.Windows.Forms.View.Details
        '
        'colParlays
        '
        Me.colParlays.Text = "Parlays"
        Me.colParlays.Width = 128
        '
        'ColBetSize
        '
        Me.ColBetSize.Text = "Bet"
        Me.ColBetSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColBetSize.Width = 48
        '
        'colPayout
        '
        Me.colPayout.Text = "Payout"
        Me.colPayout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colPayout.Width = 79
        '
        'colWinprob
        '
        Me.colWinprob.Text = "Prob"
        Me.colWinprob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colWinprob.Width = 58
        '
        'colEdge
        '
        Me.colEdge.Text = "Edge"
        Me.colEdge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colEdge.Width = 55
        '
        'colExpectedWin
        '
        Me.colExpectedWin.Text = "$$ Exp"
        Me.colExpectedWin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.cboParlaysAction)
        Me.GroupBox5.Controls.Add(Me.cboSelectParlays)
        Me.GroupBox5.Controls.Add(Me.txtSelectParlays)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 423)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(377, 45)
        Me.GroupBox5.TabIndex = 40
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Edit Parlay List"
        '
        'cboParlaysAction
        '
        Me.cboParlaysAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParlaysAction.FormattingEnabled = True
        Me.cboParlaysAction.Items.AddRange(New Object() {"Edit Parlay List ....", "--------------------------", "---- Selected Items ----", "Delete", "Filter", "Edit Bet Size", "----   All Parlays    ----", "Clear", "Reset Bet Sizes"})
        Me.cboParlaysAction.Location = New System.Drawing.Point(230, 15)
        Me.cboParlaysAction.Name = "cboParlaysAction"
        Me.cboParlaysAction.Size = New System.Drawing.Size(121, 21)
        Me.cboParlaysAction.TabIndex = 39
        '
        'cboSelectParlays
        '
        Me.cboSelectParlays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectParlays.FormattingEnabled = True
        Me.cboSelectParlays.Items.AddRange(New Object() {"Select Options ....", "----------------------", "By Game", "By Edge", "By Ex $$ Win", "----------------------", "Select All", "Invert Selected"})
        Me.cboSelectParlays.Location = New System.Drawing.Point(79, 15)
        Me.cboSelectParlays.Name = "cboSelectParlays"
        Me.cboSelectParlays.Size = New System.Drawing.Size(121, 21)
        Me.cboSelectParlays.TabIndex = 38
        '
        'txtSelectParlays
        '
        Me.txtSelectParlays.AcceptsReturn = True
        Me.txtSelectParlays.BackColor = System.Drawing.SystemColors.Window
        Me.txtSelectParlays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSelectParlays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelectParlays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSelectParlays.Location = New System.Drawing.Point(32, 16)
        Me.txtSelectParlays.MaxLength = 0
        Me.txtSelectParlays.Name = "txtSelectParlays"
        Me.txtSelectParlays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSelectParlays.Size = New System.Drawing.Size(41, 20)
        Me.txtSelectParlays.TabIndex = 36
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.cmdParlay)
        Me.GroupBox4.Controls.Add(Me.txParlayMinEx)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 483)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(377, 61)
        Me.GroupBox4.TabIndex = 41
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Parlays"
        '
        'cmdParlay
        '
        Me.cmdParlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParlay.BackColor = System.Drawing.Color.Snow
        Me.cmdParlay.Location = New System.Drawing.Point(172, 19)
        Me.cmdParlay.Name = "cmdParlay"
        Me.cmdParlay.Size = New System.Drawing.Size(179, 29)
        Me.cmdParlay.TabIndex = 7
        Me.cmdParlay.Text = "Make Parlay List"
        Me.cmdParlay.UseVisualStyleBackColor = False
        '
        'txParlayMinEx
        '
        Me.txParlayMinEx.Location = New System.Drawing.Point(101, 24)
        Me.txParlayMinEx.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.txParlayMinEx.Name = "txParlayMinEx"
        Me.txParlayMinEx.Size = New System.Drawing.Size(48, 20)
        Me.txParlayMinEx.TabIndex = 0
        Me.txParlayMinEx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Min PlayerEdge"
        '
        'ListViewMenu
        '
        Me.ListViewMenu.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuParlayListDelete, Me.mnuParlayEditBetSize, Me.ToolStripSeparator1, Me.mnuParlayListCopy, Me.mnuParlayListPrint})
        Me.ListViewMenu.Name = "ListViewMenu"
        Me.ListViewMenu.Size = New System.Drawing.Size(166, 98)
        '
        'mnuParlayListDelete
        '
        Me.mnuParlayListDelete.Image = CType(resources.GetObject("mnuParlayListDelete.Image"), System.Drawing.Image)
        Me.mnuParlayListDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuParlayListDelete.Name = "mnuParlayListDelete"
        Me.mnuParlayListDelete.ShowShortcutKeys = False
        Me.mnuParlayListDelete.Size = New System.Drawing.Size(165, 22)
        Me.mnuParlayListDelete.Text = "Delete"
        '
        'mnuParlayEditBetSize
        '
        Me.mnuParlayEditBetSize.Name = "mnuParlayEditBetSize"
        Me.mnuParlayEditBetSize.Size = New System.Drawing.Size(165, 22)
        Me.mnuParlayEditBetSize.Text = "Edit Bet Size"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'mnuParlayListCopy
        '
        Me.mnuParlayListCopy.Image = CType(resources.GetObject("mnuParlayListCopy.Image"), System.Drawing.Image)
        Me.mnuParlayListCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuParlayListCopy.Name = "mnuParlayListCopy"
        Me.mnuParlayListCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuParlayListCopy.ShowShortcutKeys = False
        Me.mnuParlayListCopy.Size = New System.Drawing.Size(165, 22)
        Me.mnuParlayListCopy.Text = "&Copy"
        '
        'mnuParlayListPrint
        '
        Me.mnuParlayListPrint.Image = CType(resources.GetObject("mnuParlayListPrint.Image"), System.Drawing.Image)
        Me.mnuParlayListPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuParlayListPrint.Name = "mnuParlayListPrint"
        Me.mnuParlayListPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuParlayListPrint.ShowShortcutKeys = False
        Me.mnuParlayListPrint.Size = New System.Drawing.Size(165, 22)
        Me.mnuParlayListPrint.Text = "&Print"
        '
        'ParlaysListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lvParlays)
        Me.Name = "ParlaysListView"
        Me.Size = New System.Drawing.Size(437, 547)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ListViewMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvParlays As System.Windows.Forms.ListView
    Friend WithEvents colParlays As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColBetSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPayout As System.Windows.Forms.ColumnHeader
    Friend WithEvents colWinprob As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEdge As System.Windows.Forms.ColumnHeader
    Friend WithEvents colExpectedWin As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboParlaysAction As System.Windows.Forms.ComboBox
    Friend WithEvents cboSelectParlays As System.Windows.Forms.ComboBox
    Friend WithEvents txtSelectParlays As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdParlay As System.Windows.Forms.Button
    Friend WithEvents txParlayMinEx As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListViewMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuParlayListDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlayEditBetSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuParlayListCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParlayListPrint As System.Windows.Forms.ToolStripMenuItem

End Class
