<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblPlayDescription = New System.Windows.Forms.Label()
        Me.txtPayout = New System.Windows.Forms.TextBox()
        Me.txtProbPc = New System.Windows.Forms.TextBox()
        Me.lblPayout = New System.Windows.Forms.Label()
        Me.lblProb = New System.Windows.Forms.Label()
        Me.lblPlayDescription2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBetAdjust = New System.Windows.Forms.TextBox()
        Me.lblWinExpect = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnGameStatus = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuStatusNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusFiller = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusBlocked = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusOTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPlayDescription
        '
        Me.lblPlayDescription.AutoSize = True
        Me.lblPlayDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayDescription.Location = New System.Drawing.Point(14, 9)
        Me.lblPlayDescription.Name = "lblPlayDescription"
        Me.lblPlayDescription.Size = New System.Drawing.Size(31, 15)
        Me.lblPlayDescription.TabIndex = 0
        Me.lblPlayDescription.Text = "38T"
        '
        'txtPayout
        '
        Me.txtPayout.Location = New System.Drawing.Point(86, 8)
        Me.txtPayout.Name = "txtPayout"
        Me.txtPayout.Size = New System.Drawing.Size(42, 20)
        Me.txtPayout.TabIndex = 1
        Me.txtPayout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProbPc
        '
        Me.txtProbPc.BackColor = System.Drawing.SystemColors.Window
        Me.txtProbPc.ForeColor = System.Drawing.Color.Black
        Me.txtProbPc.Location = New System.Drawing.Point(163, 8)
        Me.txtProbPc.Name = "txtProbPc"
        Me.txtProbPc.Size = New System.Drawing.Size(48, 20)
        Me.txtProbPc.TabIndex = 2
        Me.txtProbPc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPayout
        '
        Me.lblPayout.AutoSize = True
        Me.lblPayout.Location = New System.Drawing.Point(58, 11)
        Me.lblPayout.Name = "lblPayout"
        Me.lblPayout.Size = New System.Drawing.Size(25, 13)
        Me.lblPayout.TabIndex = 3
        Me.lblPayout.Text = "Pay"
        '
        'lblProb
        '
        Me.lblProb.AutoSize = True
        Me.lblProb.Location = New System.Drawing.Point(132, 12)
        Me.lblProb.Name = "lblProb"
        Me.lblProb.Size = New System.Drawing.Size(29, 13)
        Me.lblProb.TabIndex = 4
        Me.lblProb.Text = "Prob"
        '
        'lblPlayDescription2
        '
        Me.lblPlayDescription2.AutoSize = True
        Me.lblPlayDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayDescription2.Location = New System.Drawing.Point(14, 30)
        Me.lblPlayDescription2.Name = "lblPlayDescription2"
        Me.lblPlayDescription2.Size = New System.Drawing.Size(0, 15)
        Me.lblPlayDescription2.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(278, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(19, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Adj$"
        '
        'txtBetAdjust
        '
        Me.txtBetAdjust.Location = New System.Drawing.Point(86, 36)
        Me.txtBetAdjust.Name = "txtBetAdjust"
        Me.txtBetAdjust.Size = New System.Drawing.Size(42, 20)
        Me.txtBetAdjust.TabIndex = 9
        Me.txtBetAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWinExpect
        '
        Me.lblWinExpect.AutoSize = True
        Me.lblWinExpect.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWinExpect.ForeColor = System.Drawing.Color.Blue
        Me.lblWinExpect.Location = New System.Drawing.Point(215, 9)
        Me.lblWinExpect.Name = "lblWinExpect"
        Me.lblWinExpect.Size = New System.Drawing.Size(56, 16)
        Me.lblWinExpect.TabIndex = 10
        Me.lblWinExpect.Text = "+10.05"
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 400
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 400
        Me.ToolTip.ReshowDelay = 80
        Me.ToolTip.ShowAlways = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.BackColor = System.Drawing.Color.SeaShell
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGameStatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(230, 31)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(32, 25)
        Me.ToolStrip1.TabIndex = 12
        '
        'btnGameStatus
        '
        Me.btnGameStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGameStatus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStatusNormal, Me.mnuStatusKey, Me.mnuStatusFiller, Me.mnuStatusBlocked, Me.mnuStatusOTB, Me.ToolStripSeparator1, Me.mnuLock})
        Me.btnGameStatus.Image = Global.ProlineParlayMaker.My.Resources.Resources.checkmark__16_green
        Me.btnGameStatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGameStatus.Name = "btnGameStatus"
        Me.btnGameStatus.Size = New System.Drawing.Size(29, 22)
        Me.btnGameStatus.Text = "Normal"
        '
        'mnuStatusNormal
        '
        Me.mnuStatusNormal.Image = Global.ProlineParlayMaker.My.Resources.Resources.checkmark__16_green
        Me.mnuStatusNormal.Name = "mnuStatusNormal"
        Me.mnuStatusNormal.Size = New System.Drawing.Size(147, 22)
        Me.mnuStatusNormal.Text = "Normal"
        '
        'mnuStatusKey
        '
        Me.mnuStatusKey.Image = Global.ProlineParlayMaker.My.Resources.Resources._24_security_key_24x24
        Me.mnuStatusKey.Name = "mnuStatusKey"
        Me.mnuStatusKey.Size = New System.Drawing.Size(147, 22)
        Me.mnuStatusKey.Text = "Key"
        '
        'mnuStatusFiller
        '
        Me.mnuStatusFiller.Image = Global.ProlineParlayMaker.My.Resources.Resources.fill_48x48
        Me.mnuStatusFiller.Name = "mnuStatusFiller"
        Me.mnuStatusFiller.Size = New System.Drawing.Size(147, 22)
        Me.mnuStatusFiller.Text = "Filler"
        '
        'mnuStatusBlocked
        '
        Me.mnuStatusBlocked.Image = Global.ProlineParlayMaker.My.Resources.Resources._24_em_cross_24x24
        Me.mnuStatusBlocked.Name = "mnuStatusBlocked"
        Me.mnuStatusBlocked.Size = New System.Drawing.Size(147, 22)
        Me.mnuStatusBlocked.Text = "Blocked"
        '
        'mnuStatusOTB
        '
        Me.mnuStatusOTB.Image = Global.ProlineParlayMaker.My.Resources.Resources.Prohib_03_b_150
        Me.mnuStatusOTB.Name = "mnuStatusOTB"
        Me.mnuStatusOTB.Size = New System.Drawing.Size(147, 22)
        Me.mnuStatusOTB.Text = "OTB"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'mnuLock
        '
        Me.mnuLock.Image = Global.ProlineParlayMaker.My.Resources.Resources.Lock_128x128
        Me.mnuLock.Name = "mnuLock"
        Me.mnuLock.Size = New System.Drawing.Size(147, 22)
        Me.mnuLock.Text = "Lock / Unlock"
        '
        'PlayItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblWinExpect)
        Me.Controls.Add(Me.txtBetAdjust)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblPlayDescription2)
        Me.Controls.Add(Me.lblProb)
        Me.Controls.Add(Me.lblPayout)
        Me.Controls.Add(Me.txtProbPc)
        Me.Controls.Add(Me.txtPayout)
        Me.Controls.Add(Me.lblPlayDescription)
        Me.Name = "PlayItem"
        Me.Size = New System.Drawing.Size(302, 61)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPlayDescription As System.Windows.Forms.Label
    Friend WithEvents txtPayout As System.Windows.Forms.TextBox
    Friend WithEvents txtProbPc As System.Windows.Forms.TextBox
    Friend WithEvents lblPayout As System.Windows.Forms.Label
    Friend WithEvents lblProb As System.Windows.Forms.Label
    Friend WithEvents lblPlayDescription2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBetAdjust As System.Windows.Forms.TextBox
    Friend WithEvents lblWinExpect As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnGameStatus As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuStatusNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusFiller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusBlocked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusOTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLock As System.Windows.Forms.ToolStripMenuItem

End Class
