Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.KeyboardLayout
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprEmployeeTDSSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeTDSSheet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkTDSContainingEC As System.Windows.Forms.CheckBox
    Friend WithEvents OpenIncomeTaxCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkBifurcateTDS As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.sprEmployeeTDSSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployeeTDSSheet_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblEmployeeName = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkTDSContainingEC = New System.Windows.Forms.CheckBox()
        Me.OpenIncomeTaxCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkBifurcateTDS = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTDSCaption = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSaveTDSDetails = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpTDSDetails = New System.Windows.Forms.GroupBox()
        Me.sprTDSBifurcations = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSBifurcations_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnHideTDS = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSComputationToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.pnlMiddlepanel = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mnuAddRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.sprTaxRate = New FarPoint.Win.Spread.FpSpread()
        Me.sprTaxRate_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblTDSCOmputationMonth = New System.Windows.Forms.Label()
        Me.grpTDSAdjustment = New System.Windows.Forms.GroupBox()
        Me.txtTotalMonthlyTDS = New System.Windows.Forms.TextBox()
        Me.txtTotalEC = New System.Windows.Forms.TextBox()
        Me.txtTotalSc = New System.Windows.Forms.TextBox()
        Me.txtTotalTDS = New System.Windows.Forms.TextBox()
        Me.btnTDSAdjustmentCancel = New System.Windows.Forms.Button()
        Me.btnTDSAdjustmentOK = New System.Windows.Forms.Button()
        Me.sprTDSAdjustment = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSAdjustment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnAutocalculateTDSForAllEmployees = New System.Windows.Forms.Button()
        Me.lblTDS = New System.Windows.Forms.Label()
        CType(Me.sprEmployeeTDSSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployeeTDSSheet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSBifurcations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSBifurcations_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTaxRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTaxRate_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpTDSDetails.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlMiddlepanel.SuspendLayout()
        Me.grpTDSAdjustment.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprEmployeeTDSSheet
        '
        Me.sprEmployeeTDSSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeTDSSheet_Sheet1})
        Me.sprEmployeeTDSSheet.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprEmployeeTDSSheet.Location = New System.Drawing.Point(8, 8)
        Me.sprEmployeeTDSSheet.Name = "sprEmployeeTDSSheet"
        Me.sprEmployeeTDSSheet.Size = New System.Drawing.Size(560, 170)
        Me.sprEmployeeTDSSheet.TabIndex = 0
        '
        'sprEmployeeTDSSheet_Sheet1
        '
        Me.sprEmployeeTDSSheet_Sheet1.Reset()
        Me.sprEmployeeTDSSheet_Sheet1.SheetName = "Sheet1"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnCount = 30
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(0).Label = "Employee Name"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).Label = "New Regime u/s 115BAC"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(2).Label = "Estimated"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).Label = "No. of Months"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).Label = "Estimated TDS"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(5).Label = "Y to D"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(6).Label = "Gross Salary"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(7).Label = "Actual TDS"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(8).Label = "Employee ID"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(9).Label = "TDS Deducted"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(10).Label = "Balance TDS"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(11).Label = "Adjust"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(12).Label = "Gross Salary"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(13).Label = "Exempt u/s 10"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(14).Label = "Loss from HP / Other Income"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(15).Label = "Investment u/s 80CCE"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(16).Label = "Other Deductions"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(17).Label = "Deduction u/s 16(iii)"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(18).Label = "Entertainment Allowance"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(19).Label = "Value of Perquisites"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(20).Label = "Profit in Lieu of Salary"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(21).Label = "Relief u/s 89"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(22).Label = "PAN"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(23).Label = "Date of Birth"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(24).Label = "Sex"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(25).Label = "City"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(26).Label = "Assessee No"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(27).Label = "Leaving Date"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(28).Label = "Joining Date"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(29).Label = "Physically Handicapped"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(2).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(5).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(6).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(29).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(11).CellType = New FarPoint.Win.Spread.CellType.ButtonCellType() With {.Text = "Adjust", .ButtonColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))}
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(0).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(10).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(8).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(12).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(13).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(14).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(15).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(16).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(17).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(18).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(19).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(20).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(21).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(22).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(23).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(24).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(25).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(26).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(27).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(28).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(29).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(0).Width = 180!
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.Location = New System.Drawing.Point(574, 8)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(120, 20)
        Me.lblEmployeeName.Text = "Employee Name"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(700, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(120, 20)
        Me.lblName.Text = "Name"
        '
        'Timer1
        '
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(826, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'chkTDSContainingEC
        '
        Me.chkTDSContainingEC.Location = New System.Drawing.Point(134, 184)
        Me.chkTDSContainingEC.Name = "chkTDSContainingEC"
        Me.chkTDSContainingEC.Size = New System.Drawing.Size(170, 20)
        Me.chkTDSContainingEC.TabIndex = 7
        Me.chkTDSContainingEC.Text = "TDS Containing EC"
        '
        'OpenIncomeTaxCalculatorToolStripMenuItem
        '
        Me.OpenIncomeTaxCalculatorToolStripMenuItem.Name = "OpenIncomeTaxCalculatorToolStripMenuItem"
        Me.OpenIncomeTaxCalculatorToolStripMenuItem.Text = "Open Income Tax Calculator"
        '
        'UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem
        '
        Me.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.Name = "UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem"
        Me.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem.Text = "Update Estimated Taxas Per The Pay Scale Investment Deductions Defined"
        '
        'chkBifurcateTDS
        '
        Me.chkBifurcateTDS.Location = New System.Drawing.Point(310, 184)
        Me.chkBifurcateTDS.Name = "chkBifurcateTDS"
        Me.chkBifurcateTDS.Size = New System.Drawing.Size(170, 20)
        Me.chkBifurcateTDS.TabIndex = 10
        Me.chkBifurcateTDS.Text = "Bifurcate TDS"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTDSCaption)
        Me.Panel1.Location = New System.Drawing.Point(486, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(136, 48)
        '
        'lblTDSCaption
        '
        Me.lblTDSCaption.Location = New System.Drawing.Point(8, 8)
        Me.lblTDSCaption.Name = "lblTDSCaption"
        Me.lblTDSCaption.Size = New System.Drawing.Size(120, 20)
        Me.lblTDSCaption.Text = "TDS Caption"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSaveTDSDetails)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(628, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 55)
        '
        'btnSaveTDSDetails
        '
        Me.btnSaveTDSDetails.Location = New System.Drawing.Point(8, 20)
        Me.btnSaveTDSDetails.Name = "btnSaveTDSDetails"
        Me.btnSaveTDSDetails.Size = New System.Drawing.Size(110, 27)
        Me.btnSaveTDSDetails.TabIndex = 14
        Me.btnSaveTDSDetails.Text = "Save TDS Details"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(124, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 27)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'grpTDSDetails
        '
        Me.grpTDSDetails.Controls.Add(Me.sprTDSBifurcations)
        Me.grpTDSDetails.Controls.Add(Me.btnHideTDS)
        Me.grpTDSDetails.Controls.Add(Me.cboFinancialYear)
        Me.grpTDSDetails.Controls.Add(Me.cboMonth)
        Me.grpTDSDetails.Controls.Add(Me.cboBranch)
        Me.grpTDSDetails.Controls.Add(Me.cboClass)
        Me.grpTDSDetails.Controls.Add(Me.Label47)
        Me.grpTDSDetails.Controls.Add(Me.lblDeductorName)
        Me.grpTDSDetails.Location = New System.Drawing.Point(8, 245)
        Me.grpTDSDetails.Name = "grpTDSDetails"
        Me.grpTDSDetails.Size = New System.Drawing.Size(576, 284)
        Me.grpTDSDetails.Text = "TDS Details"
        '
        'sprTDSBifurcations
        '
        Me.sprTDSBifurcations.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDSBifurcations_Sheet1})
        Me.sprTDSBifurcations.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprTDSBifurcations.Location = New System.Drawing.Point(8, 20)
        Me.sprTDSBifurcations.Name = "sprTDSBifurcations"
        Me.sprTDSBifurcations.Size = New System.Drawing.Size(560, 170)
        Me.sprTDSBifurcations.TabIndex = 18
        '
        'sprTDSBifurcations_Sheet1
        '
        Me.sprTDSBifurcations_Sheet1.Reset()
        Me.sprTDSBifurcations_Sheet1.SheetName = "Sheet1"
        Me.sprTDSBifurcations_Sheet1.ColumnCount = 7
        Me.sprTDSBifurcations_Sheet1.RowCount = 13
        Me.sprTDSBifurcations_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(1).Label = "TDS Basis"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(2).Label = "TDS"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(3).Label = "Surcharge"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(4).Label = "Education Cess"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(5).Label = "Total"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(6).Label = "Date of Payment"
        Me.sprTDSBifurcations_Sheet1.Columns.Get(0).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(1).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(2).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(3).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(4).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(5).Locked = True
        Me.sprTDSBifurcations_Sheet1.Columns.Get(6).Locked = True
        '
        'btnHideTDS
        '
        Me.btnHideTDS.Location = New System.Drawing.Point(8, 196)
        Me.btnHideTDS.Name = "btnHideTDS"
        Me.btnHideTDS.Size = New System.Drawing.Size(110, 27)
        Me.btnHideTDS.TabIndex = 20
        Me.btnHideTDS.Text = "Hide TDS"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenIncomeTaxCalculatorToolStripMenuItem, Me.UpdateEstimatedTaxasPerThePayScaleInvestmentDeductionsDefinedToolStripMenuItem, Me.mnuDeleteRows, Me.mnuPrintSheet, Me.mnuAddRows})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Text = "Delete Rows"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Text = "Print Sheet"
        '
        'TDSComputationToolTip
        '
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.Location = New System.Drawing.Point(124, 196)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(160, 21)
        Me.cboFinancialYear.TabIndex = 25
        '
        'cboMonth
        '
        Me.cboMonth.Location = New System.Drawing.Point(290, 196)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(160, 21)
        Me.cboMonth.TabIndex = 26
        '
        'cboBranch
        '
        Me.cboBranch.Location = New System.Drawing.Point(8, 229)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(160, 21)
        Me.cboBranch.TabIndex = 27
        '
        'cboClass
        '
        Me.cboClass.Location = New System.Drawing.Point(174, 229)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(160, 21)
        Me.cboClass.TabIndex = 28
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(340, 229)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 20)
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Location = New System.Drawing.Point(8, 256)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(120, 20)
        Me.lblDeductorName.Text = "Deductor Name"
        '
        'pnlMiddlepanel
        '
        Me.pnlMiddlepanel.Controls.Add(Me.Label3)
        Me.pnlMiddlepanel.Controls.Add(Me.Label51)
        Me.pnlMiddlepanel.Controls.Add(Me.Label14)
        Me.pnlMiddlepanel.Controls.Add(Me.Label25)
        Me.pnlMiddlepanel.Controls.Add(Me.Label4)
        Me.pnlMiddlepanel.Controls.Add(Me.lblReadOnly)
        Me.pnlMiddlepanel.Controls.Add(Me.cboDepartment)
        Me.pnlMiddlepanel.Controls.Add(Me.Label5)
        Me.pnlMiddlepanel.Controls.Add(Me.Label2)
        Me.pnlMiddlepanel.Controls.Add(Me.Label7)
        Me.pnlMiddlepanel.Controls.Add(Me.Label6)
        Me.pnlMiddlepanel.Controls.Add(Me.cboWorkingAT)
        Me.pnlMiddlepanel.Controls.Add(Me.Label8)
        Me.pnlMiddlepanel.Controls.Add(Me.sprTaxRate)
        Me.pnlMiddlepanel.Controls.Add(Me.lblTDSCOmputationMonth)
        Me.pnlMiddlepanel.Location = New System.Drawing.Point(8, 535)
        Me.pnlMiddlepanel.Name = "pnlMiddlepanel"
        Me.pnlMiddlepanel.Size = New System.Drawing.Size(576, 344)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(134, 8)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(120, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(260, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 34)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(134, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'mnuAddRows
        '
        Me.mnuAddRows.Name = "mnuAddRows"
        Me.mnuAddRows.Text = "Add Rows"
        '
        'lblReadOnly
        '
        Me.lblReadOnly.Location = New System.Drawing.Point(260, 34)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(120, 20)
        Me.lblReadOnly.Text = "Read Only"
        '
        'cboDepartment
        '
        Me.cboDepartment.Location = New System.Drawing.Point(8, 60)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(160, 21)
        Me.cboDepartment.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(174, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(300, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(134, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.Location = New System.Drawing.Point(260, 87)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(160, 21)
        Me.cboWorkingAT.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'sprTaxRate
        '
        Me.sprTaxRate.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTaxRate_Sheet1})
        Me.sprTaxRate.Location = New System.Drawing.Point(8, 140)
        Me.sprTaxRate.Name = "sprTaxRate"
        Me.sprTaxRate.Size = New System.Drawing.Size(560, 170)
        Me.sprTaxRate.TabIndex = 46
        '
        'sprTaxRate_Sheet1
        '
        Me.sprTaxRate_Sheet1.Reset()
        Me.sprTaxRate_Sheet1.SheetName = "Sheet1"
        Me.sprTaxRate_Sheet1.ColumnCount = 19
        Me.sprTaxRate_Sheet1.Columns.Get(0).Label = "Financial Year"
        Me.sprTaxRate_Sheet1.Columns.Get(1).Label = "Upper Slab Limit"
        Me.sprTaxRate_Sheet1.Columns.Get(2).Label = "Upper Slab Rate"
        Me.sprTaxRate_Sheet1.Columns.Get(3).Label = "Middle Slab Limit"
        Me.sprTaxRate_Sheet1.Columns.Get(4).Label = "Middle Slab Rate"
        Me.sprTaxRate_Sheet1.Columns.Get(5).Label = "Exemption Limit"
        Me.sprTaxRate_Sheet1.Columns.Get(6).Label = "Lower Slab Rate"
        Me.sprTaxRate_Sheet1.Columns.Get(7).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(8).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(9).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(10).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(11).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(12).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(13).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(14).Label = ""
        Me.sprTaxRate_Sheet1.Columns.Get(15).Label = "Surcharge Limit"
        Me.sprTaxRate_Sheet1.Columns.Get(16).Label = "Surcharge Rate"
        Me.sprTaxRate_Sheet1.Columns.Get(17).Label = "Surcharge Upper Limit"
        Me.sprTaxRate_Sheet1.Columns.Get(18).Label = "Upper Surcharge Rate"
        '
        'lblTDSCOmputationMonth
        '
        Me.lblTDSCOmputationMonth.Location = New System.Drawing.Point(8, 316)
        Me.lblTDSCOmputationMonth.Name = "lblTDSCOmputationMonth"
        Me.lblTDSCOmputationMonth.Size = New System.Drawing.Size(120, 20)
        Me.lblTDSCOmputationMonth.Text = "TDSC Omputation Month"
        '
        'grpTDSAdjustment
        '
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalMonthlyTDS)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalEC)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalSc)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalTDS)
        Me.grpTDSAdjustment.Controls.Add(Me.btnTDSAdjustmentCancel)
        Me.grpTDSAdjustment.Controls.Add(Me.btnTDSAdjustmentOK)
        Me.grpTDSAdjustment.Controls.Add(Me.sprTDSAdjustment)
        Me.grpTDSAdjustment.Controls.Add(Me.btnAutocalculateTDSForAllEmployees)
        Me.grpTDSAdjustment.Controls.Add(Me.lblTDS)
        Me.grpTDSAdjustment.Location = New System.Drawing.Point(8, 885)
        Me.grpTDSAdjustment.Name = "grpTDSAdjustment"
        Me.grpTDSAdjustment.Size = New System.Drawing.Size(576, 324)
        Me.grpTDSAdjustment.Text = "TDS Adjustment"
        '
        'txtTotalMonthlyTDS
        '
        Me.txtTotalMonthlyTDS.Location = New System.Drawing.Point(8, 20)
        Me.txtTotalMonthlyTDS.Name = "txtTotalMonthlyTDS"
        Me.txtTotalMonthlyTDS.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalMonthlyTDS.TabIndex = 50
        '
        'txtTotalEC
        '
        Me.txtTotalEC.Location = New System.Drawing.Point(174, 20)
        Me.txtTotalEC.Name = "txtTotalEC"
        Me.txtTotalEC.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalEC.TabIndex = 51
        '
        'txtTotalSc
        '
        Me.txtTotalSc.Location = New System.Drawing.Point(8, 47)
        Me.txtTotalSc.Name = "txtTotalSc"
        Me.txtTotalSc.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalSc.TabIndex = 52
        '
        'txtTotalTDS
        '
        Me.txtTotalTDS.Location = New System.Drawing.Point(174, 47)
        Me.txtTotalTDS.Name = "txtTotalTDS"
        Me.txtTotalTDS.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalTDS.TabIndex = 53
        '
        'btnTDSAdjustmentCancel
        '
        Me.btnTDSAdjustmentCancel.Location = New System.Drawing.Point(340, 47)
        Me.btnTDSAdjustmentCancel.Name = "btnTDSAdjustmentCancel"
        Me.btnTDSAdjustmentCancel.Size = New System.Drawing.Size(110, 27)
        Me.btnTDSAdjustmentCancel.TabIndex = 54
        Me.btnTDSAdjustmentCancel.Text = "TDS Adjustment Cancel"
        '
        'btnTDSAdjustmentOK
        '
        Me.btnTDSAdjustmentOK.Location = New System.Drawing.Point(8, 80)
        Me.btnTDSAdjustmentOK.Name = "btnTDSAdjustmentOK"
        Me.btnTDSAdjustmentOK.Size = New System.Drawing.Size(110, 27)
        Me.btnTDSAdjustmentOK.TabIndex = 55
        Me.btnTDSAdjustmentOK.Text = "TDS Adjustment OK"
        '
        'sprTDSAdjustment
        '
        Me.sprTDSAdjustment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDSAdjustment_Sheet1})
        Me.sprTDSAdjustment.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprTDSAdjustment.Location = New System.Drawing.Point(8, 113)
        Me.sprTDSAdjustment.Name = "sprTDSAdjustment"
        Me.sprTDSAdjustment.Size = New System.Drawing.Size(560, 170)
        Me.sprTDSAdjustment.TabIndex = 56
        '
        'sprTDSAdjustment_Sheet1
        '
        Me.sprTDSAdjustment_Sheet1.Reset()
        Me.sprTDSAdjustment_Sheet1.SheetName = "Sheet1"
        Me.sprTDSAdjustment_Sheet1.ColumnCount = 8
        Me.sprTDSAdjustment_Sheet1.RowCount = 12
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(1).Label = "Tax"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(2).Label = "Surcharge"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(3).Label = "Education Cess"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).Label = "Total TDS"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(5).Label = "Month ID"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(6).Label = "TDS Type"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(7).Label = "TDS Basis"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Locked = True
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).Locked = True
        Me.sprTDSAdjustment_Sheet1.Columns.Get(7).Locked = True
        Me.sprTDSAdjustment_Sheet1.Columns.Get(5).Visible = False
        Me.sprTDSAdjustment_Sheet1.Columns.Get(6).Visible = False
        '
        'btnAutocalculateTDSForAllEmployees
        '
        Me.btnAutocalculateTDSForAllEmployees.Location = New System.Drawing.Point(8, 289)
        Me.btnAutocalculateTDSForAllEmployees.Name = "btnAutocalculateTDSForAllEmployees"
        Me.btnAutocalculateTDSForAllEmployees.Size = New System.Drawing.Size(110, 27)
        Me.btnAutocalculateTDSForAllEmployees.TabIndex = 58
        Me.btnAutocalculateTDSForAllEmployees.Text = "Autocalculate TDS For All Employees"
        '
        'lblTDS
        '
        Me.lblTDS.Location = New System.Drawing.Point(124, 289)
        Me.lblTDS.Name = "lblTDS"
        Me.lblTDS.Size = New System.Drawing.Size(120, 20)
        Me.lblTDS.Text = "TDS"
        '
        'frmTDSComputation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 1217)
        Me.Controls.Add(Me.sprEmployeeTDSSheet)
        Me.Controls.Add(Me.lblEmployeeName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkTDSContainingEC)
        Me.Controls.Add(Me.chkBifurcateTDS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpTDSDetails)
        Me.Controls.Add(Me.pnlMiddlepanel)
        Me.Controls.Add(Me.grpTDSAdjustment)
        Me.AutoScroll = True
        Me.Name = "frmTDSComputation"
        Me.Text = "TDS Computation"
        CType(Me.sprTDSAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTDSAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTaxRate_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTaxRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTDSBifurcations_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTDSBifurcations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeTDSSheet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeTDSSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTDSAdjustment.ResumeLayout(False)
        Me.grpTDSAdjustment.PerformLayout()
        Me.pnlMiddlepanel.ResumeLayout(False)
        Me.pnlMiddlepanel.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpTDSDetails.ResumeLayout(False)
        Me.grpTDSDetails.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
