<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinterControl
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
        Me.lblPrintStatus = New System.Windows.Forms.Label()
        Me.lblPrintingTickets = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAdjustHorizontal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAdjustVertical = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblTicketsToPrintCash = New System.Windows.Forms.Label()
        Me.lblTicketsToPrintNumber = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblTicketsPrintedCash = New System.Windows.Forms.Label()
        Me.lblTicketsPrintedNumber = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrintHowMany = New System.Windows.Forms.TextBox()
        Me.cmdPrintTickets = New System.Windows.Forms.Button()
        Me.cboPrintHowMany = New System.Windows.Forms.ComboBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.cmsPrintMenu.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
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
        'lblPrintStatus
        '
        Me.lblPrintStatus.AutoSize = True
        Me.lblPrintStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintStatus.Location = New System.Drawing.Point(7, 282)
        Me.lblPrintStatus.Name = "lblPrintStatus"
        Me.lblPrintStatus.Size = New System.Drawing.Size(112, 13)
        Me.lblPrintStatus.TabIndex = 70
        Me.lblPrintStatus.Text = "Printing tickets ...."
        '
        'lblPrintingTickets
        '
        Me.lblPrintingTickets.AutoSize = True
        Me.lblPrintingTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintingTickets.Location = New System.Drawing.Point(7, 258)
        Me.lblPrintingTickets.Name = "lblPrintingTickets"
        Me.lblPrintingTickets.Size = New System.Drawing.Size(112, 13)
        Me.lblPrintingTickets.TabIndex = 69
        Me.lblPrintingTickets.Text = "Printing tickets ...."
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.cboPrinters)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtAdjustHorizontal)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtAdjustVertical)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(157, 120)
        Me.GroupBox4.TabIndex = 68
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Printer"
        '
        'cboPrinters
        '
        Me.cboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(11, 19)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(128, 21)
        Me.cboPrinters.TabIndex = 54
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Adjust Alignment (in mm)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Move Down"
        '
        'txtAdjustHorizontal
        '
        Me.txtAdjustHorizontal.Location = New System.Drawing.Point(95, 70)
        Me.txtAdjustHorizontal.Name = "txtAdjustHorizontal"
        Me.txtAdjustHorizontal.Size = New System.Drawing.Size(41, 20)
        Me.txtAdjustHorizontal.TabIndex = 46
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Move Right"
        '
        'txtAdjustVertical
        '
        Me.txtAdjustVertical.Location = New System.Drawing.Point(96, 92)
        Me.txtAdjustVertical.Name = "txtAdjustVertical"
        Me.txtAdjustVertical.Size = New System.Drawing.Size(41, 20)
        Me.txtAdjustVertical.TabIndex = 48
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblTicketsToPrintCash)
        Me.GroupBox7.Controls.Add(Me.lblTicketsToPrintNumber)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Location = New System.Drawing.Point(17, 399)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(137, 70)
        Me.GroupBox7.TabIndex = 67
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Left To Print"
        '
        'lblTicketsToPrintCash
        '
        Me.lblTicketsToPrintCash.AutoSize = True
        Me.lblTicketsToPrintCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicketsToPrintCash.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTicketsToPrintCash.Location = New System.Drawing.Point(75, 48)
        Me.lblTicketsToPrintCash.Name = "lblTicketsToPrintCash"
        Me.lblTicketsToPrintCash.Size = New System.Drawing.Size(52, 13)
        Me.lblTicketsToPrintCash.TabIndex = 4
        Me.lblTicketsToPrintCash.Text = "Label13"
        '
        'lblTicketsToPrintNumber
        '
        Me.lblTicketsToPrintNumber.AutoSize = True
        Me.lblTicketsToPrintNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicketsToPrintNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTicketsToPrintNumber.Location = New System.Drawing.Point(75, 24)
        Me.lblTicketsToPrintNumber.Name = "lblTicketsToPrintNumber"
        Me.lblTicketsToPrintNumber.Size = New System.Drawing.Size(52, 13)
        Me.lblTicketsToPrintNumber.TabIndex = 3
        Me.lblTicketsToPrintNumber.Text = "Label13"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "$$ Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Number"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblTicketsPrintedCash)
        Me.GroupBox2.Controls.Add(Me.lblTicketsPrintedNumber)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 319)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(137, 70)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tickets Printed"
        '
        'lblTicketsPrintedCash
        '
        Me.lblTicketsPrintedCash.AutoSize = True
        Me.lblTicketsPrintedCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicketsPrintedCash.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTicketsPrintedCash.Location = New System.Drawing.Point(75, 48)
        Me.lblTicketsPrintedCash.Name = "lblTicketsPrintedCash"
        Me.lblTicketsPrintedCash.Size = New System.Drawing.Size(52, 13)
        Me.lblTicketsPrintedCash.TabIndex = 3
        Me.lblTicketsPrintedCash.Text = "Label13"
        '
        'lblTicketsPrintedNumber
        '
        Me.lblTicketsPrintedNumber.AutoSize = True
        Me.lblTicketsPrintedNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicketsPrintedNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTicketsPrintedNumber.Location = New System.Drawing.Point(76, 24)
        Me.lblTicketsPrintedNumber.Name = "lblTicketsPrintedNumber"
        Me.lblTicketsPrintedNumber.Size = New System.Drawing.Size(52, 13)
        Me.lblTicketsPrintedNumber.TabIndex = 2
        Me.lblTicketsPrintedNumber.Text = "Label13"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "$$ Value"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Number"
        '
        'txtPrintHowMany
        '
        Me.txtPrintHowMany.AcceptsReturn = True
        Me.txtPrintHowMany.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrintHowMany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrintHowMany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintHowMany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrintHowMany.Location = New System.Drawing.Point(102, 161)
        Me.txtPrintHowMany.MaxLength = 0
        Me.txtPrintHowMany.Name = "txtPrintHowMany"
        Me.txtPrintHowMany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrintHowMany.Size = New System.Drawing.Size(52, 20)
        Me.txtPrintHowMany.TabIndex = 65
        Me.txtPrintHowMany.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdPrintTickets
        '
        Me.cmdPrintTickets.BackColor = System.Drawing.Color.Snow
        Me.cmdPrintTickets.Location = New System.Drawing.Point(18, 199)
        Me.cmdPrintTickets.Name = "cmdPrintTickets"
        Me.cmdPrintTickets.Size = New System.Drawing.Size(131, 30)
        Me.cmdPrintTickets.TabIndex = 63
        Me.cmdPrintTickets.Text = "Print Tickets"
        Me.cmdPrintTickets.UseVisualStyleBackColor = False
        '
        'cboPrintHowMany
        '
        Me.cboPrintHowMany.FormattingEnabled = True
        Me.cboPrintHowMany.Items.AddRange(New Object() {"Print All", "By Cash", "By Lot Size"})
        Me.cboPrintHowMany.Location = New System.Drawing.Point(10, 160)
        Me.cboPrintHowMany.Name = "cboPrintHowMany"
        Me.cboPrintHowMany.Size = New System.Drawing.Size(75, 21)
        Me.cboPrintHowMany.TabIndex = 64
        '
        'PrintDocument1
        '
        '
        'PrinterControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MintCream
        Me.ContextMenuStrip = Me.cmsPrintMenu
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblPrintingTickets)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.lblPrintStatus)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtPrintHowMany)
        Me.Controls.Add(Me.cmdPrintTickets)
        Me.Controls.Add(Me.cboPrintHowMany)
        Me.Name = "PrinterControl"
        Me.Size = New System.Drawing.Size(170, 480)
        Me.cmsPrintMenu.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents lblPrintStatus As System.Windows.Forms.Label
    Friend WithEvents lblPrintingTickets As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAdjustHorizontal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAdjustVertical As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTicketsToPrintCash As System.Windows.Forms.Label
    Friend WithEvents lblTicketsToPrintNumber As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTicketsPrintedCash As System.Windows.Forms.Label
    Friend WithEvents lblTicketsPrintedNumber As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPrintHowMany As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrintTickets As System.Windows.Forms.Button
    Friend WithEvents cboPrintHowMany As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
