Partial Public Class frmPaySlip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.sprPayslip = New FarPoint.Win.Spread.FpSpread()
        Me.sprPayslip_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPayslipOther = New FarPoint.Win.Spread.FpSpread()
        Me.sprPayslipOther_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRowHeight = New System.Windows.Forms.TextBox()
        Me.txtFontSize = New System.Windows.Forms.TextBox()
        Me.txtPageBreak = New System.Windows.Forms.TextBox()
        Me.txtTopMargin = New System.Windows.Forms.TextBox()
        Me.txtLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtPaidLeavesHeading = New System.Windows.Forms.TextBox()
        Me.txtPaidLeavesLabel1 = New System.Windows.Forms.TextBox()
        Me.txtPaidLeavesLabel2 = New System.Windows.Forms.TextBox()
        Me.txtPaidLeavesLabel3 = New System.Windows.Forms.TextBox()
        Me.txtLoanHead = New System.Windows.Forms.TextBox()
        Me.txtLoanDate = New System.Windows.Forms.TextBox()
        Me.txtLoanAmt = New System.Windows.Forms.TextBox()
        Me.txtLoanBal = New System.Windows.Forms.TextBox()
        Me.txtLoanPaid = New System.Windows.Forms.TextBox()
        Me.txtLoanDescrp = New System.Windows.Forms.TextBox()
        Me.txtLoanAcctNo = New System.Windows.Forms.TextBox()
        Me.butSave = New System.Windows.Forms.Button()
        Me.butPrintPayslip = New System.Windows.Forms.Button()
        Me.cboPaperSize = New System.Windows.Forms.ComboBox()
        Me.chkShowPaidLeaveDetails = New System.Windows.Forms.CheckBox()
        Me.chkShowSignature = New System.Windows.Forms.CheckBox()
        Me.chkShowLoanDetails = New System.Windows.Forms.CheckBox()
        Me.lnkCopyData = New System.Windows.Forms.LinkLabel()
        Me.picPhotoPath = New System.Windows.Forms.PictureBox()
        Me.picSignature = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHideRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowHiddenRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrowseLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadDefaultPayslip = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sprPayslip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayslip_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayslipOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayslipOther_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPhotoPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Row Height"
        '
        'txtRowHeight
        '
        Me.txtRowHeight.Location = New System.Drawing.Point(95, 12)
        Me.txtRowHeight.Name = "txtRowHeight"
        Me.txtRowHeight.Text = "16"
        Me.txtRowHeight.Size = New System.Drawing.Size(40, 20)
        Me.txtRowHeight.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(150, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Font Size"
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(215, 12)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Text = "9"
        Me.txtFontSize.Size = New System.Drawing.Size(40, 20)
        Me.txtFontSize.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(270, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Page Break"
        '
        'txtPageBreak
        '
        Me.txtPageBreak.Location = New System.Drawing.Point(345, 12)
        Me.txtPageBreak.Name = "txtPageBreak"
        Me.txtPageBreak.Text = "2"
        Me.txtPageBreak.Size = New System.Drawing.Size(40, 20)
        Me.txtPageBreak.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(400, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Paper Size"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Left Margin"
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.Location = New System.Drawing.Point(95, 40)
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Text = "10"
        Me.txtLeftMargin.Size = New System.Drawing.Size(40, 20)
        Me.txtLeftMargin.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(150, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Top Margin"
        '
        'txtTopMargin
        '
        Me.txtTopMargin.Location = New System.Drawing.Point(215, 40)
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Text = "10"
        Me.txtTopMargin.Size = New System.Drawing.Size(40, 20)
        Me.txtTopMargin.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Paid Leaves Heading"
        '
        'txtPaidLeavesHeading
        '
        Me.txtPaidLeavesHeading.Location = New System.Drawing.Point(135, 68)
        Me.txtPaidLeavesHeading.Name = "txtPaidLeavesHeading"
        Me.txtPaidLeavesHeading.Size = New System.Drawing.Size(130, 20)
        Me.txtPaidLeavesHeading.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(275, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Paid Leaves Labels"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Loan Heading"
        '
        'txtLoanHead
        '
        Me.txtLoanHead.Location = New System.Drawing.Point(135, 96)
        Me.txtLoanHead.Name = "txtLoanHead"
        Me.txtLoanHead.Size = New System.Drawing.Size(130, 20)
        Me.txtLoanHead.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(275, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Loan Labels"
        '
        'txtPaidLeavesLabel1
        '
        Me.txtPaidLeavesLabel1.Location = New System.Drawing.Point(385, 68)
        Me.txtPaidLeavesLabel1.Name = "txtPaidLeavesLabel1"
        Me.txtPaidLeavesLabel1.Size = New System.Drawing.Size(100, 20)
        Me.txtPaidLeavesLabel1.TabIndex = 8
        '
        'txtPaidLeavesLabel2
        '
        Me.txtPaidLeavesLabel2.Location = New System.Drawing.Point(490, 68)
        Me.txtPaidLeavesLabel2.Name = "txtPaidLeavesLabel2"
        Me.txtPaidLeavesLabel2.Size = New System.Drawing.Size(100, 20)
        Me.txtPaidLeavesLabel2.TabIndex = 9
        '
        'txtPaidLeavesLabel3
        '
        Me.txtPaidLeavesLabel3.Location = New System.Drawing.Point(595, 68)
        Me.txtPaidLeavesLabel3.Name = "txtPaidLeavesLabel3"
        Me.txtPaidLeavesLabel3.Size = New System.Drawing.Size(100, 20)
        Me.txtPaidLeavesLabel3.TabIndex = 10
        '
        'txtLoanDate
        '
        Me.txtLoanDate.Location = New System.Drawing.Point(385, 96)
        Me.txtLoanDate.Name = "txtLoanDate"
        Me.txtLoanDate.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanDate.TabIndex = 11
        '
        'txtLoanAmt
        '
        Me.txtLoanAmt.Location = New System.Drawing.Point(490, 96)
        Me.txtLoanAmt.Name = "txtLoanAmt"
        Me.txtLoanAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanAmt.TabIndex = 12
        '
        'txtLoanBal
        '
        Me.txtLoanBal.Location = New System.Drawing.Point(595, 96)
        Me.txtLoanBal.Name = "txtLoanBal"
        Me.txtLoanBal.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanBal.TabIndex = 13
        '
        'txtLoanPaid
        '
        Me.txtLoanPaid.Location = New System.Drawing.Point(700, 96)
        Me.txtLoanPaid.Name = "txtLoanPaid"
        Me.txtLoanPaid.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanPaid.TabIndex = 14
        '
        'txtLoanDescrp
        '
        Me.txtLoanDescrp.Location = New System.Drawing.Point(805, 96)
        Me.txtLoanDescrp.Name = "txtLoanDescrp"
        Me.txtLoanDescrp.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanDescrp.TabIndex = 15
        '
        'txtLoanAcctNo
        '
        Me.txtLoanAcctNo.Location = New System.Drawing.Point(910, 96)
        Me.txtLoanAcctNo.Name = "txtLoanAcctNo"
        Me.txtLoanAcctNo.Size = New System.Drawing.Size(100, 20)
        Me.txtLoanAcctNo.TabIndex = 16
        '
        'cboPaperSize
        '
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSize.Location = New System.Drawing.Point(470, 12)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(190, 21)
        Me.cboPaperSize.TabIndex = 17
        '
        'chkShowPaidLeaveDetails
        '
        Me.chkShowPaidLeaveDetails.AutoSize = True
        Me.chkShowPaidLeaveDetails.Location = New System.Drawing.Point(270, 40)
        Me.chkShowPaidLeaveDetails.Name = "chkShowPaidLeaveDetails"
        Me.chkShowPaidLeaveDetails.TabIndex = 18
        Me.chkShowPaidLeaveDetails.Text = "Show Paid Leave Details"
        '
        'chkShowSignature
        '
        Me.chkShowSignature.AutoSize = True
        Me.chkShowSignature.Location = New System.Drawing.Point(450, 40)
        Me.chkShowSignature.Name = "chkShowSignature"
        Me.chkShowSignature.TabIndex = 19
        Me.chkShowSignature.Text = "Show Signature"
        '
        'chkShowLoanDetails
        '
        Me.chkShowLoanDetails.AutoSize = True
        Me.chkShowLoanDetails.Location = New System.Drawing.Point(580, 40)
        Me.chkShowLoanDetails.Name = "chkShowLoanDetails"
        Me.chkShowLoanDetails.TabIndex = 20
        Me.chkShowLoanDetails.Text = "Show Loan Details"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1020, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Authorised Signature"
        '
        'picSignature
        '
        Me.picSignature.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSignature.ContextMenuStrip = Me.ContextMenuStrip2
        Me.picSignature.Location = New System.Drawing.Point(1020, 35)
        Me.picSignature.Name = "picSignature"
        Me.picSignature.Size = New System.Drawing.Size(150, 55)
        Me.picSignature.TabStop = False
        '
        'picPhotoPath
        '
        Me.picPhotoPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhotoPath.Location = New System.Drawing.Point(1175, 35)
        Me.picPhotoPath.Name = "picPhotoPath"
        Me.picPhotoPath.Size = New System.Drawing.Size(20, 20)
        Me.picPhotoPath.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPhotoPath, "Browse the signature")
        '
        'lnkCopyData
        '
        Me.lnkCopyData.AutoSize = True
        Me.lnkCopyData.Location = New System.Drawing.Point(760, 42)
        Me.lnkCopyData.Name = "lnkCopyData"
        Me.lnkCopyData.Text = "Copy from another Organisation"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Right-click the payslip to hide rows or to place the logo in its first cell."
        '
        'butSave
        '
        Me.butSave.Location = New System.Drawing.Point(1020, 96)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(75, 23)
        Me.butSave.TabIndex = 40
        Me.butSave.Text = "&Save"
        '
        'butPrintPayslip
        '
        Me.butPrintPayslip.Location = New System.Drawing.Point(1100, 96)
        Me.butPrintPayslip.Name = "butPrintPayslip"
        Me.butPrintPayslip.Size = New System.Drawing.Size(75, 23)
        Me.butPrintPayslip.TabIndex = 41
        Me.butPrintPayslip.Text = "&Print"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHideRow, Me.mnuShowHiddenRow, Me.mnuBrowseLogo, Me.mnuLoadDefaultPayslip})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'mnuHideRow
        '
        Me.mnuHideRow.Name = "mnuHideRow"
        Me.mnuHideRow.Text = "Hide Row"
        '
        'mnuShowHiddenRow
        '
        Me.mnuShowHiddenRow.Name = "mnuShowHiddenRow"
        Me.mnuShowHiddenRow.Text = "Show Hidden Rows"
        '
        'mnuBrowseLogo
        '
        Me.mnuBrowseLogo.Name = "mnuBrowseLogo"
        Me.mnuBrowseLogo.Text = "Browse Logo"
        '
        'mnuLoadDefaultPayslip
        '
        Me.mnuLoadDefaultPayslip.Name = "mnuLoadDefaultPayslip"
        Me.mnuLoadDefaultPayslip.Text = "Load Default Payslip"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'sprPayslip
        '
        Me.sprPayslip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sprPayslip.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPayslip.Location = New System.Drawing.Point(10, 145)
        Me.sprPayslip.Name = "sprPayslip"
        Me.sprPayslip.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPayslip_Sheet1})
        Me.sprPayslip.Size = New System.Drawing.Size(1185, 540)
        Me.sprPayslip.TabIndex = 50
        '
        'sprPayslip_Sheet1
        '
        ' The default layout, as the payslips read it: rows 0 to 3 the organisation (row 0 the
        ' logo), row 4 the heading the period is added to, rows 5 to 15 the captions (column 0 and
        ' 3) with the field each shows in column 1 and 4, row 16 the heading the month is added
        ' to, row 17 the column headings, rows 18 and 19 a pay head line, then the totals, the net
        ' pay and the date (column 1 of the second-to-last row).
        Me.sprPayslip_Sheet1.Reset()
        Me.sprPayslip_Sheet1.SheetName = "Sheet1"
        Me.sprPayslip_Sheet1.ColumnCount = 6
        Me.sprPayslip_Sheet1.RowCount = 24
        Me.sprPayslip_Sheet1.ColumnHeader.Visible = False
        Me.sprPayslip_Sheet1.RowHeader.Visible = False
        Me.sprPayslip_Sheet1.Cells.Get(1, 0).Value = "Organisation Name"
        Me.sprPayslip_Sheet1.Cells.Get(4, 0).Value = "Payslip"
        Me.sprPayslip_Sheet1.Cells.Get(5, 0).Value = "Employee ID"
        Me.sprPayslip_Sheet1.Cells.Get(5, 1).Value = "Employee ID"
        Me.sprPayslip_Sheet1.Cells.Get(5, 3).Value = "Payment Mode"
        Me.sprPayslip_Sheet1.Cells.Get(5, 4).Value = "Payment Mode"
        Me.sprPayslip_Sheet1.Cells.Get(6, 0).Value = "Employee Name"
        Me.sprPayslip_Sheet1.Cells.Get(6, 1).Value = "Employee Name"
        Me.sprPayslip_Sheet1.Cells.Get(6, 3).Value = "Employee Designation"
        Me.sprPayslip_Sheet1.Cells.Get(6, 4).Value = "Employee Designation"
        Me.sprPayslip_Sheet1.Cells.Get(7, 0).Value = "Employee Department"
        Me.sprPayslip_Sheet1.Cells.Get(7, 1).Value = "Employee Department"
        Me.sprPayslip_Sheet1.Cells.Get(7, 3).Value = "Working Days"
        Me.sprPayslip_Sheet1.Cells.Get(7, 4).Value = "Working Days"
        Me.sprPayslip_Sheet1.Cells.Get(8, 0).Value = "PF A/c No."
        Me.sprPayslip_Sheet1.Cells.Get(8, 1).Value = "PF A/c No."
        Me.sprPayslip_Sheet1.Cells.Get(8, 3).Value = "Present Days"
        Me.sprPayslip_Sheet1.Cells.Get(8, 4).Value = "Present Days"
        Me.sprPayslip_Sheet1.Cells.Get(9, 0).Value = "Bank A/c No."
        Me.sprPayslip_Sheet1.Cells.Get(9, 1).Value = "Bank A/c No."
        Me.sprPayslip_Sheet1.Cells.Get(9, 3).Value = "Leaves"
        Me.sprPayslip_Sheet1.Cells.Get(9, 4).Value = "Leaves"
        Me.sprPayslip_Sheet1.Cells.Get(10, 0).Value = "ESIC Reg. No."
        Me.sprPayslip_Sheet1.Cells.Get(10, 1).Value = "ESIC Reg. No."
        Me.sprPayslip_Sheet1.Cells.Get(10, 3).Value = "No. of Paid Days"
        Me.sprPayslip_Sheet1.Cells.Get(10, 4).Value = "No. of Paid Days"
        Me.sprPayslip_Sheet1.Cells.Get(16, 0).Value = "Salary Slip"
        Me.sprPayslip_Sheet1.Cells.Get(17, 0).Value = "Earnings"
        Me.sprPayslip_Sheet1.Cells.Get(17, 2).Value = "Amount"
        Me.sprPayslip_Sheet1.Cells.Get(17, 3).Value = "Deductions"
        Me.sprPayslip_Sheet1.Cells.Get(17, 5).Value = "Amount"
        Me.sprPayslip_Sheet1.Cells.Get(20, 0).Value = "Gross Earnings"
        Me.sprPayslip_Sheet1.Cells.Get(20, 3).Value = "Total Deductions"
        Me.sprPayslip_Sheet1.Cells.Get(21, 0).Value = "Net Pay"
        Me.sprPayslip_Sheet1.Cells.Get(22, 0).Value = "Date"
        Me.sprPayslip_Sheet1.Cells.Get(1, 0).ColumnSpan = 6
        Me.sprPayslip_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayslip_Sheet1.Cells.Get(4, 0).ColumnSpan = 6
        Me.sprPayslip_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayslip_Sheet1.Cells.Get(16, 0).ColumnSpan = 6
        Me.sprPayslip_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayslip_Sheet1.Columns.Get(0).Width = 160.0!
        Me.sprPayslip_Sheet1.Columns.Get(1).Width = 160.0!
        Me.sprPayslip_Sheet1.Columns.Get(3).Width = 160.0!
        Me.sprPayslip_Sheet1.Columns.Get(4).Width = 160.0!
        Me.sprPayslip_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprPayslipOther
        '
        Me.sprPayslipOther.Anchor = Me.sprPayslip.Anchor
        Me.sprPayslipOther.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPayslipOther.Location = New System.Drawing.Point(10, 145)
        Me.sprPayslipOther.Name = "sprPayslipOther"
        Me.sprPayslipOther.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPayslipOther_Sheet1})
        Me.sprPayslipOther.Size = New System.Drawing.Size(1185, 540)
        Me.sprPayslipOther.TabIndex = 51
        Me.sprPayslipOther.Visible = False
        '
        'sprPayslipOther_Sheet1
        '
        Me.sprPayslipOther_Sheet1.Reset()
        Me.sprPayslipOther_Sheet1.SheetName = "Sheet1"
        Me.sprPayslipOther_Sheet1.ColumnCount = 7
        Me.sprPayslipOther_Sheet1.RowCount = 24
        Me.sprPayslipOther_Sheet1.ColumnHeader.Visible = False
        Me.sprPayslipOther_Sheet1.RowHeader.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(830, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "PAYSLIP SETTINGS"
        '
        'frmPaySlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1205, 695)
        Me.Controls.Add(Me.sprPayslip)
        Me.Controls.Add(Me.sprPayslipOther)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtRowHeight)
        Me.Controls.Add(Me.txtFontSize)
        Me.Controls.Add(Me.txtPageBreak)
        Me.Controls.Add(Me.txtTopMargin)
        Me.Controls.Add(Me.txtLeftMargin)
        Me.Controls.Add(Me.txtPaidLeavesHeading)
        Me.Controls.Add(Me.txtPaidLeavesLabel1)
        Me.Controls.Add(Me.txtPaidLeavesLabel2)
        Me.Controls.Add(Me.txtPaidLeavesLabel3)
        Me.Controls.Add(Me.txtLoanHead)
        Me.Controls.Add(Me.txtLoanDate)
        Me.Controls.Add(Me.txtLoanAmt)
        Me.Controls.Add(Me.txtLoanBal)
        Me.Controls.Add(Me.txtLoanPaid)
        Me.Controls.Add(Me.txtLoanDescrp)
        Me.Controls.Add(Me.txtLoanAcctNo)
        Me.Controls.Add(Me.butSave)
        Me.Controls.Add(Me.butPrintPayslip)
        Me.Controls.Add(Me.cboPaperSize)
        Me.Controls.Add(Me.chkShowPaidLeaveDetails)
        Me.Controls.Add(Me.chkShowSignature)
        Me.Controls.Add(Me.chkShowLoanDetails)
        Me.Controls.Add(Me.lnkCopyData)
        Me.Controls.Add(Me.picPhotoPath)
        Me.Controls.Add(Me.picSignature)
        Me.Name = "frmPaySlip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payslip Settings"
        CType(Me.sprPayslip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayslip_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayslipOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayslipOther_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPhotoPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
