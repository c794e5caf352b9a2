Partial Class frmForm16New
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtFormSrNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAssessmentYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtGirNo As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtSalaryB As System.Windows.Forms.TextBox
    Friend WithEvents txtSalaryC As System.Windows.Forms.TextBox
    Friend WithEvents txtSalaryA As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalSalary As System.Windows.Forms.TextBox
    Friend WithEvents txtLessAllowance As System.Windows.Forms.TextBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtEntertainmentAllowance As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxOnEmployement As System.Windows.Forms.TextBox
    Friend WithEvents txtAggrgate As System.Windows.Forms.TextBox
    Friend WithEvents txtSalaryIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtGrossTotalIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtAnyOtherIncomeOfEmp As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SprInvestment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprInvestment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.sprDeductions = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeductions_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TextBox73 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtRespDeisgnation = New System.Windows.Forms.TextBox()
        Me.txtRespFullName = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtRs = New System.Windows.Forms.TextBox()
        Me.cboAuthorityDesignation = New System.Windows.Forms.ComboBox()
        Me.cboFather = New System.Windows.Forms.ComboBox()
        Me.cboverificationName = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.txtEmpAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEmpAddr1 = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.sprTaxDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnFillFrom24Q = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnprint = New System.Windows.Forms.Button()
        Me.cboDesignation = New System.Windows.Forms.TextBox()
        Me.cboTan = New System.Windows.Forms.TextBox()
        Me.cboPAN = New System.Windows.Forms.TextBox()
        Me.lblDeductorNamr = New System.Windows.Forms.Label()
        Me.lnkCertificateRegister = New System.Windows.Forms.LinkLabel()
        Me.cboEmpName = New System.Windows.Forms.ComboBox()
        Me.btnFillFromComputation = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCITAdrr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCITPin = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCITCity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboQuarter4 = New System.Windows.Forms.ComboBox()
        Me.cboQuarter2 = New System.Windows.Forms.ComboBox()
        Me.cboQuarter1 = New System.Windows.Forms.ComboBox()
        Me.txtTdsReceiptNo4 = New System.Windows.Forms.TextBox()
        Me.txtTdsReceiptNo3 = New System.Windows.Forms.TextBox()
        Me.txtTdsReceiptNo2 = New System.Windows.Forms.TextBox()
        Me.txtTdsReceiptNo1 = New System.Windows.Forms.TextBox()
        Me.cboQuarter3 = New System.Windows.Forms.ComboBox()
        Me.txtTdsAmtdepost4 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdepost3 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdepost2 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdepost1 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdeduc4 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdeduc3 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdeduc2 = New System.Windows.Forms.TextBox()
        Me.txtTdsAmtdeduc1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtTaxOntotalIncome = New System.Windows.Forms.TextBox()
        Me.txtAggrgateDeduction = New System.Windows.Forms.TextBox()
        Me.txtTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtEC = New System.Windows.Forms.TextBox()
        Me.txtRelief = New System.Windows.Forms.TextBox()
        Me.txtTaxPayable = New System.Windows.Forms.TextBox()
        Me.txtBCTT = New System.Windows.Forms.TextBox()
        Me.txtTdsDeposTotal = New System.Windows.Forms.TextBox()
        Me.txtTdsDeduTotal = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.SprLessAllownace = New FarPoint.Win.Spread.FpSpread()
        Me.SprLessAllownace_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprAnyOtherIncome = New FarPoint.Win.Spread.FpSpread()
        Me.SprAnyOtherIncome_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SprTDSBIN = New FarPoint.Win.Spread.FpSpread()
        Me.SprTDSBIN_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.SprTDSCIN = New FarPoint.Win.Spread.FpSpread()
        Me.SprTDSCIN_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txttotOtherDeduAmt = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txttotInvestAmt = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtReceiptNo4 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNo3 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNo2 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtReceiptNo1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cboReturnType4 = New System.Windows.Forms.ComboBox()
        Me.cboReturnType3 = New System.Windows.Forms.ComboBox()
        Me.cboReturnType2 = New System.Windows.Forms.ComboBox()
        Me.cboReturnType1 = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txt80CCEDeductibleAmt = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txt80CCF = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.grpForm16Procedure = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.butCloseProcedure = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtPreviousEmployerTaxableIncome = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtFormSrNo = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtGirNo = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtSalaryB = New System.Windows.Forms.TextBox()
        Me.txtSalaryC = New System.Windows.Forms.TextBox()
        Me.txtSalaryA = New System.Windows.Forms.TextBox()
        Me.txtTotalSalary = New System.Windows.Forms.TextBox()
        Me.txtLessAllowance = New System.Windows.Forms.TextBox()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.txtEntertainmentAllowance = New System.Windows.Forms.TextBox()
        Me.txtTaxOnEmployement = New System.Windows.Forms.TextBox()
        Me.txtAggrgate = New System.Windows.Forms.TextBox()
        Me.txtSalaryIncome = New System.Windows.Forms.TextBox()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtAnyOtherIncomeOfEmp = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SprInvestment = New FarPoint.Win.Spread.FpSpread()
        Me.SprInvestment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtTotalSal = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtTDSCurrEmployer = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.txtTDSPrevEmployer = New System.Windows.Forms.TextBox()
        Me.txtTotalTDS = New System.Windows.Forms.TextBox()
        Me.txtBalanceTaxPayable = New System.Windows.Forms.TextBox()
        Me.cboPayeeList1 = New System.Windows.Forms.ComboBox()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTaxDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprLessAllownace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprLessAllownace_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprAnyOtherIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprAnyOtherIncome_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSBIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSBIN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSCIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSCIN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprInvestment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpForm16Procedure.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprDeductions
        '
        Me.sprDeductions.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeductions_Sheet1})
        Me.sprDeductions.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprDeductions.Location = New System.Drawing.Point(8, 8)
        Me.sprDeductions.Name = "sprDeductions"
        Me.sprDeductions.Size = New System.Drawing.Size(560, 170)
        Me.sprDeductions.TabIndex = 0
        '
        'sprDeductions_Sheet1
        '
        Me.sprDeductions_Sheet1.Reset()
        Me.sprDeductions_Sheet1.SheetName = "Sheet1"
        Me.sprDeductions_Sheet1.ColumnCount = 5
        Me.sprDeductions_Sheet1.Columns.Get(0).Label = "Description"
        Me.sprDeductions_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprDeductions_Sheet1.Columns.Get(2).Label = "Gross Amount"
        Me.sprDeductions_Sheet1.Columns.Get(3).Label = "Qualifying Amount"
        Me.sprDeductions_Sheet1.Columns.Get(4).Label = "Deductible Amount"
        Me.sprDeductions_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType() With {.Editable = True, .Items = New String() {"Mediclaim Insurance Premium", "Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Repayment of Loan for Higher Education", "Donations for Scientific Research or Rural Development", "Permanent Physical Disability", "Profits from industrial undertakings engaged in Infrastructure development, etc", "Profits from industrial undertakings other than Infrastructure development", "Royalty income of aurthors of books other than text books", "Royalty on patents", "Interest on Investments & Deposites", "Rent Paid for Residential Accomodtion", "Donations to Certain Funds, Charitable Institutions", "Other Deduction under Chapter VIA"}}
        Me.sprDeductions_Sheet1.Columns.Get(2).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.sprDeductions_Sheet1.Columns.Get(3).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.sprDeductions_Sheet1.Columns.Get(4).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.sprDeductions_Sheet1.Columns.Get(0).Width = 250!
        '
        'TextBox73
        '
        Me.TextBox73.Location = New System.Drawing.Point(574, 8)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(160, 21)
        Me.TextBox73.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label145)
        Me.GroupBox4.Controls.Add(Me.Label144)
        Me.GroupBox4.Controls.Add(Me.Label143)
        Me.GroupBox4.Controls.Add(Me.Label142)
        Me.GroupBox4.Controls.Add(Me.txtRespDeisgnation)
        Me.GroupBox4.Controls.Add(Me.txtRespFullName)
        Me.GroupBox4.Controls.Add(Me.Label114)
        Me.GroupBox4.Controls.Add(Me.Label113)
        Me.GroupBox4.Controls.Add(Me.Label112)
        Me.GroupBox4.Controls.Add(Me.Label111)
        Me.GroupBox4.Controls.Add(Me.txtDate)
        Me.GroupBox4.Controls.Add(Me.txtPlace)
        Me.GroupBox4.Controls.Add(Me.Label110)
        Me.GroupBox4.Controls.Add(Me.Label109)
        Me.GroupBox4.Controls.Add(Me.txtRs)
        Me.GroupBox4.Controls.Add(Me.cboAuthorityDesignation)
        Me.GroupBox4.Controls.Add(Me.cboFather)
        Me.GroupBox4.Controls.Add(Me.cboverificationName)
        Me.GroupBox4.Controls.Add(Me.Label108)
        Me.GroupBox4.Controls.Add(Me.Label140)
        Me.GroupBox4.Controls.Add(Me.Label141)
        Me.GroupBox4.Controls.Add(Me.txtEmpAddr2)
        Me.GroupBox4.Controls.Add(Me.txtEmpAddr1)
        Me.GroupBox4.Controls.Add(Me.txtEmployerName)
        Me.GroupBox4.Controls.Add(Me.sprTaxDetails)
        Me.GroupBox4.Controls.Add(Me.btnNew)
        Me.GroupBox4.Controls.Add(Me.btnFillFrom24Q)
        Me.GroupBox4.Controls.Add(Me.btnSave)
        Me.GroupBox4.Controls.Add(Me.btnDelete)
        Me.GroupBox4.Controls.Add(Me.btnClose)
        Me.GroupBox4.Controls.Add(Me.btnprint)
        Me.GroupBox4.Controls.Add(Me.cboDesignation)
        Me.GroupBox4.Controls.Add(Me.cboTan)
        Me.GroupBox4.Controls.Add(Me.cboPAN)
        Me.GroupBox4.Controls.Add(Me.lblDeductorNamr)
        Me.GroupBox4.Controls.Add(Me.lnkCertificateRegister)
        Me.GroupBox4.Controls.Add(Me.cboEmpName)
        Me.GroupBox4.Controls.Add(Me.btnFillFromComputation)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.txtCITAdrr)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtCITPin)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.txtCITCity)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Controls.Add(Me.cboQuarter4)
        Me.GroupBox4.Controls.Add(Me.cboQuarter2)
        Me.GroupBox4.Controls.Add(Me.cboQuarter1)
        Me.GroupBox4.Controls.Add(Me.txtTdsReceiptNo4)
        Me.GroupBox4.Controls.Add(Me.txtTdsReceiptNo3)
        Me.GroupBox4.Controls.Add(Me.txtTdsReceiptNo2)
        Me.GroupBox4.Controls.Add(Me.txtTdsReceiptNo1)
        Me.GroupBox4.Controls.Add(Me.cboQuarter3)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdepost4)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdepost3)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdepost2)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdepost1)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdeduc4)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdeduc3)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdeduc2)
        Me.GroupBox4.Controls.Add(Me.txtTdsAmtdeduc1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(576, 966)
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(8, 20)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(120, 20)
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(134, 20)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(120, 20)
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(260, 20)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(120, 20)
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(8, 46)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(120, 20)
        '
        'txtRespDeisgnation
        '
        Me.txtRespDeisgnation.Location = New System.Drawing.Point(134, 46)
        Me.txtRespDeisgnation.Name = "txtRespDeisgnation"
        Me.txtRespDeisgnation.Size = New System.Drawing.Size(160, 21)
        Me.txtRespDeisgnation.TabIndex = 8
        '
        'txtRespFullName
        '
        Me.txtRespFullName.Location = New System.Drawing.Point(300, 46)
        Me.txtRespFullName.Name = "txtRespFullName"
        Me.txtRespFullName.Size = New System.Drawing.Size(160, 21)
        Me.txtRespFullName.TabIndex = 9
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(8, 73)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(120, 20)
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(134, 73)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(120, 20)
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(260, 73)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(120, 20)
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(8, 99)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(120, 20)
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(134, 99)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(160, 21)
        Me.txtDate.TabIndex = 14
        '
        'txtPlace
        '
        Me.txtPlace.Location = New System.Drawing.Point(300, 99)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(160, 21)
        Me.txtPlace.TabIndex = 15
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(8, 126)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(120, 20)
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(134, 126)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(120, 20)
        '
        'txtRs
        '
        Me.txtRs.Location = New System.Drawing.Point(260, 126)
        Me.txtRs.Name = "txtRs"
        Me.txtRs.Size = New System.Drawing.Size(160, 21)
        Me.txtRs.TabIndex = 18
        '
        'cboAuthorityDesignation
        '
        Me.cboAuthorityDesignation.Location = New System.Drawing.Point(8, 153)
        Me.cboAuthorityDesignation.Name = "cboAuthorityDesignation"
        Me.cboAuthorityDesignation.Size = New System.Drawing.Size(160, 21)
        Me.cboAuthorityDesignation.TabIndex = 19
        '
        'cboFather
        '
        Me.cboFather.Location = New System.Drawing.Point(174, 153)
        Me.cboFather.Name = "cboFather"
        Me.cboFather.Size = New System.Drawing.Size(160, 21)
        Me.cboFather.TabIndex = 20
        '
        'cboverificationName
        '
        Me.cboverificationName.Location = New System.Drawing.Point(8, 180)
        Me.cboverificationName.Name = "cboverificationName"
        Me.cboverificationName.Size = New System.Drawing.Size(160, 21)
        Me.cboverificationName.TabIndex = 21
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(174, 180)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(120, 20)
        '
        'Label140
        '
        Me.Label140.Location = New System.Drawing.Point(300, 180)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(120, 20)
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(8, 207)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(120, 20)
        '
        'txtEmpAddr2
        '
        Me.txtEmpAddr2.Location = New System.Drawing.Point(134, 207)
        Me.txtEmpAddr2.Name = "txtEmpAddr2"
        Me.txtEmpAddr2.Size = New System.Drawing.Size(160, 21)
        Me.txtEmpAddr2.TabIndex = 25
        '
        'txtEmpAddr1
        '
        Me.txtEmpAddr1.Location = New System.Drawing.Point(300, 207)
        Me.txtEmpAddr1.Name = "txtEmpAddr1"
        Me.txtEmpAddr1.Size = New System.Drawing.Size(160, 21)
        Me.txtEmpAddr1.TabIndex = 26
        '
        'txtEmployerName
        '
        Me.txtEmployerName.Location = New System.Drawing.Point(8, 234)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(160, 21)
        Me.txtEmployerName.TabIndex = 27
        '
        'sprTaxDetails
        '
        Me.sprTaxDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {})
        Me.sprTaxDetails.Location = New System.Drawing.Point(8, 261)
        Me.sprTaxDetails.Name = "sprTaxDetails"
        Me.sprTaxDetails.Size = New System.Drawing.Size(560, 170)
        Me.sprTaxDetails.TabIndex = 28
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviewSheetToolStripMenuItem, Me.PrintSheetToolStripMenuItem, Me.DeleteRowToolStripMenuItem, Me.AddRowsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'PreviewSheetToolStripMenuItem
        '
        Me.PreviewSheetToolStripMenuItem.Name = "PreviewSheetToolStripMenuItem"
        Me.PreviewSheetToolStripMenuItem.Text = "Preview Sheet"
        '
        'PrintSheetToolStripMenuItem
        '
        Me.PrintSheetToolStripMenuItem.Name = "PrintSheetToolStripMenuItem"
        Me.PrintSheetToolStripMenuItem.Text = "Print Sheet"
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'AddRowsToolStripMenuItem
        '
        Me.AddRowsToolStripMenuItem.Name = "AddRowsToolStripMenuItem"
        Me.AddRowsToolStripMenuItem.Text = "Add Rows"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(8, 437)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(110, 27)
        Me.btnNew.TabIndex = 34
        Me.btnNew.Text = "New"
        '
        'btnFillFrom24Q
        '
        Me.btnFillFrom24Q.Location = New System.Drawing.Point(124, 437)
        Me.btnFillFrom24Q.Name = "btnFillFrom24Q"
        Me.btnFillFrom24Q.Size = New System.Drawing.Size(110, 27)
        Me.btnFillFrom24Q.TabIndex = 35
        Me.btnFillFrom24Q.Text = "Fill From24 Q"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(240, 437)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(110, 27)
        Me.btnSave.TabIndex = 36
        Me.btnSave.Text = "Save"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(356, 437)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(110, 27)
        Me.btnDelete.TabIndex = 37
        Me.btnDelete.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(8, 470)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 27)
        Me.btnClose.TabIndex = 38
        Me.btnClose.Text = "Close"
        '
        'btnprint
        '
        Me.btnprint.Location = New System.Drawing.Point(124, 470)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(110, 27)
        Me.btnprint.TabIndex = 39
        Me.btnprint.Text = "btnprint"
        '
        'cboDesignation
        '
        Me.cboDesignation.Location = New System.Drawing.Point(240, 470)
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.Size = New System.Drawing.Size(160, 21)
        Me.cboDesignation.TabIndex = 40
        '
        'cboTan
        '
        Me.cboTan.Location = New System.Drawing.Point(8, 503)
        Me.cboTan.Name = "cboTan"
        Me.cboTan.Size = New System.Drawing.Size(160, 21)
        Me.cboTan.TabIndex = 41
        '
        'cboPAN
        '
        Me.cboPAN.Location = New System.Drawing.Point(174, 503)
        Me.cboPAN.Name = "cboPAN"
        Me.cboPAN.Size = New System.Drawing.Size(160, 21)
        Me.cboPAN.TabIndex = 42
        '
        'lblDeductorNamr
        '
        Me.lblDeductorNamr.Location = New System.Drawing.Point(340, 503)
        Me.lblDeductorNamr.Name = "lblDeductorNamr"
        Me.lblDeductorNamr.Size = New System.Drawing.Size(120, 20)
        Me.lblDeductorNamr.Text = "Deductor Namr"
        '
        'lnkCertificateRegister
        '
        Me.lnkCertificateRegister.Location = New System.Drawing.Point(8, 530)
        Me.lnkCertificateRegister.Name = "lnkCertificateRegister"
        Me.lnkCertificateRegister.Size = New System.Drawing.Size(130, 20)
        Me.lnkCertificateRegister.TabIndex = 44
        Me.lnkCertificateRegister.Text = "Certificate Register"
        '
        'cboEmpName
        '
        Me.cboEmpName.Location = New System.Drawing.Point(144, 530)
        Me.cboEmpName.Name = "cboEmpName"
        Me.cboEmpName.Size = New System.Drawing.Size(160, 21)
        Me.cboEmpName.TabIndex = 45
        '
        'btnFillFromComputation
        '
        Me.btnFillFromComputation.Location = New System.Drawing.Point(310, 530)
        Me.btnFillFromComputation.Name = "btnFillFromComputation"
        Me.btnFillFromComputation.Size = New System.Drawing.Size(110, 27)
        Me.btnFillFromComputation.TabIndex = 46
        Me.btnFillFromComputation.Text = "Fill From Computation"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 563)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 20)
        '
        'txtCITAdrr
        '
        Me.txtCITAdrr.Location = New System.Drawing.Point(134, 563)
        Me.txtCITAdrr.Name = "txtCITAdrr"
        Me.txtCITAdrr.Size = New System.Drawing.Size(160, 21)
        Me.txtCITAdrr.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(300, 563)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'txtCITPin
        '
        Me.txtCITPin.Location = New System.Drawing.Point(8, 590)
        Me.txtCITPin.Name = "txtCITPin"
        Me.txtCITPin.Size = New System.Drawing.Size(160, 21)
        Me.txtCITPin.TabIndex = 50
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(174, 590)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 20)
        '
        'txtCITCity
        '
        Me.txtCITCity.Location = New System.Drawing.Point(300, 590)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(160, 21)
        Me.txtCITCity.TabIndex = 52
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 617)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(134, 617)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(260, 617)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 643)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(134, 643)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(260, 643)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 669)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(134, 669)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(120, 20)
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(260, 669)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(120, 20)
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 695)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(120, 20)
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(134, 695)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 20)
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(260, 695)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 20)
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(8, 721)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120, 20)
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(134, 721)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(120, 20)
        '
        'cboQuarter4
        '
        Me.cboQuarter4.Location = New System.Drawing.Point(260, 721)
        Me.cboQuarter4.Name = "cboQuarter4"
        Me.cboQuarter4.Size = New System.Drawing.Size(160, 21)
        Me.cboQuarter4.TabIndex = 67
        '
        'cboQuarter2
        '
        Me.cboQuarter2.Location = New System.Drawing.Point(8, 748)
        Me.cboQuarter2.Name = "cboQuarter2"
        Me.cboQuarter2.Size = New System.Drawing.Size(160, 21)
        Me.cboQuarter2.TabIndex = 68
        '
        'cboQuarter1
        '
        Me.cboQuarter1.Location = New System.Drawing.Point(174, 748)
        Me.cboQuarter1.Name = "cboQuarter1"
        Me.cboQuarter1.Size = New System.Drawing.Size(160, 21)
        Me.cboQuarter1.TabIndex = 69
        '
        'txtTdsReceiptNo4
        '
        Me.txtTdsReceiptNo4.Location = New System.Drawing.Point(8, 775)
        Me.txtTdsReceiptNo4.Name = "txtTdsReceiptNo4"
        Me.txtTdsReceiptNo4.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsReceiptNo4.TabIndex = 70
        '
        'txtTdsReceiptNo3
        '
        Me.txtTdsReceiptNo3.Location = New System.Drawing.Point(174, 775)
        Me.txtTdsReceiptNo3.Name = "txtTdsReceiptNo3"
        Me.txtTdsReceiptNo3.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsReceiptNo3.TabIndex = 71
        '
        'txtTdsReceiptNo2
        '
        Me.txtTdsReceiptNo2.Location = New System.Drawing.Point(8, 802)
        Me.txtTdsReceiptNo2.Name = "txtTdsReceiptNo2"
        Me.txtTdsReceiptNo2.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsReceiptNo2.TabIndex = 72
        '
        'txtTdsReceiptNo1
        '
        Me.txtTdsReceiptNo1.Location = New System.Drawing.Point(174, 802)
        Me.txtTdsReceiptNo1.Name = "txtTdsReceiptNo1"
        Me.txtTdsReceiptNo1.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsReceiptNo1.TabIndex = 73
        '
        'cboQuarter3
        '
        Me.cboQuarter3.Location = New System.Drawing.Point(8, 829)
        Me.cboQuarter3.Name = "cboQuarter3"
        Me.cboQuarter3.Size = New System.Drawing.Size(160, 21)
        Me.cboQuarter3.TabIndex = 74
        '
        'txtTdsAmtdepost4
        '
        Me.txtTdsAmtdepost4.Location = New System.Drawing.Point(174, 829)
        Me.txtTdsAmtdepost4.Name = "txtTdsAmtdepost4"
        Me.txtTdsAmtdepost4.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdepost4.TabIndex = 75
        '
        'txtTdsAmtdepost3
        '
        Me.txtTdsAmtdepost3.Location = New System.Drawing.Point(8, 856)
        Me.txtTdsAmtdepost3.Name = "txtTdsAmtdepost3"
        Me.txtTdsAmtdepost3.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdepost3.TabIndex = 76
        '
        'txtTdsAmtdepost2
        '
        Me.txtTdsAmtdepost2.Location = New System.Drawing.Point(174, 856)
        Me.txtTdsAmtdepost2.Name = "txtTdsAmtdepost2"
        Me.txtTdsAmtdepost2.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdepost2.TabIndex = 77
        '
        'txtTdsAmtdepost1
        '
        Me.txtTdsAmtdepost1.Location = New System.Drawing.Point(8, 883)
        Me.txtTdsAmtdepost1.Name = "txtTdsAmtdepost1"
        Me.txtTdsAmtdepost1.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdepost1.TabIndex = 78
        '
        'txtTdsAmtdeduc4
        '
        Me.txtTdsAmtdeduc4.Location = New System.Drawing.Point(174, 883)
        Me.txtTdsAmtdeduc4.Name = "txtTdsAmtdeduc4"
        Me.txtTdsAmtdeduc4.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdeduc4.TabIndex = 79
        '
        'txtTdsAmtdeduc3
        '
        Me.txtTdsAmtdeduc3.Location = New System.Drawing.Point(8, 910)
        Me.txtTdsAmtdeduc3.Name = "txtTdsAmtdeduc3"
        Me.txtTdsAmtdeduc3.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdeduc3.TabIndex = 80
        '
        'txtTdsAmtdeduc2
        '
        Me.txtTdsAmtdeduc2.Location = New System.Drawing.Point(174, 910)
        Me.txtTdsAmtdeduc2.Name = "txtTdsAmtdeduc2"
        Me.txtTdsAmtdeduc2.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdeduc2.TabIndex = 81
        '
        'txtTdsAmtdeduc1
        '
        Me.txtTdsAmtdeduc1.Location = New System.Drawing.Point(8, 937)
        Me.txtTdsAmtdeduc1.Name = "txtTdsAmtdeduc1"
        Me.txtTdsAmtdeduc1.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsAmtdeduc1.TabIndex = 82
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.Label84)
        Me.TableLayoutPanel2.Controls.Add(Me.Label85)
        Me.TableLayoutPanel2.Controls.Add(Me.Label86)
        Me.TableLayoutPanel2.Controls.Add(Me.Label87)
        Me.TableLayoutPanel2.Controls.Add(Me.Label88)
        Me.TableLayoutPanel2.Controls.Add(Me.Label89)
        Me.TableLayoutPanel2.Controls.Add(Me.Label90)
        Me.TableLayoutPanel2.Controls.Add(Me.Label93)
        Me.TableLayoutPanel2.Controls.Add(Me.Label94)
        Me.TableLayoutPanel2.Controls.Add(Me.Label96)
        Me.TableLayoutPanel2.Controls.Add(Me.Label97)
        Me.TableLayoutPanel2.Controls.Add(Me.Label98)
        Me.TableLayoutPanel2.Controls.Add(Me.Label99)
        Me.TableLayoutPanel2.Controls.Add(Me.Label56)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTaxOntotalIncome)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAggrgateDeduction)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTotalIncome)
        Me.TableLayoutPanel2.Controls.Add(Me.txtEC)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRelief)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTaxPayable)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBCTT)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTdsDeposTotal)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTdsDeduTotal)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 1156)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(428, 249)
        Me.TableLayoutPanel2.Text = "Table Layout Panel2"
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(8, 8)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(120, 20)
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(134, 8)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(120, 20)
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(260, 8)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(120, 20)
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(8, 34)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(120, 20)
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(134, 34)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(120, 20)
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(260, 34)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(120, 20)
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(8, 60)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(120, 20)
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(134, 60)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(120, 20)
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(260, 60)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(120, 20)
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(8, 86)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(120, 20)
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(134, 86)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(120, 20)
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(260, 86)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(120, 20)
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(8, 112)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(120, 20)
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(134, 112)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(120, 20)
        '
        'txtTaxOntotalIncome
        '
        Me.txtTaxOntotalIncome.Location = New System.Drawing.Point(260, 112)
        Me.txtTaxOntotalIncome.Name = "txtTaxOntotalIncome"
        Me.txtTaxOntotalIncome.Size = New System.Drawing.Size(160, 21)
        Me.txtTaxOntotalIncome.TabIndex = 98
        '
        'txtAggrgateDeduction
        '
        Me.txtAggrgateDeduction.Location = New System.Drawing.Point(8, 139)
        Me.txtAggrgateDeduction.Name = "txtAggrgateDeduction"
        Me.txtAggrgateDeduction.Size = New System.Drawing.Size(160, 21)
        Me.txtAggrgateDeduction.TabIndex = 99
        '
        'txtTotalIncome
        '
        Me.txtTotalIncome.Location = New System.Drawing.Point(174, 139)
        Me.txtTotalIncome.Name = "txtTotalIncome"
        Me.txtTotalIncome.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalIncome.TabIndex = 100
        '
        'txtEC
        '
        Me.txtEC.Location = New System.Drawing.Point(8, 166)
        Me.txtEC.Name = "txtEC"
        Me.txtEC.Size = New System.Drawing.Size(160, 21)
        Me.txtEC.TabIndex = 101
        '
        'txtRelief
        '
        Me.txtRelief.Location = New System.Drawing.Point(174, 166)
        Me.txtRelief.Name = "txtRelief"
        Me.txtRelief.Size = New System.Drawing.Size(160, 21)
        Me.txtRelief.TabIndex = 102
        '
        'txtTaxPayable
        '
        Me.txtTaxPayable.Location = New System.Drawing.Point(8, 193)
        Me.txtTaxPayable.Name = "txtTaxPayable"
        Me.txtTaxPayable.Size = New System.Drawing.Size(160, 21)
        Me.txtTaxPayable.TabIndex = 103
        '
        'txtBCTT
        '
        Me.txtBCTT.Location = New System.Drawing.Point(174, 193)
        Me.txtBCTT.Name = "txtBCTT"
        Me.txtBCTT.Size = New System.Drawing.Size(160, 21)
        Me.txtBCTT.TabIndex = 104
        '
        'txtTdsDeposTotal
        '
        Me.txtTdsDeposTotal.Location = New System.Drawing.Point(8, 220)
        Me.txtTdsDeposTotal.Name = "txtTdsDeposTotal"
        Me.txtTdsDeposTotal.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsDeposTotal.TabIndex = 105
        '
        'txtTdsDeduTotal
        '
        Me.txtTdsDeduTotal.Location = New System.Drawing.Point(174, 220)
        Me.txtTdsDeduTotal.Name = "txtTdsDeduTotal"
        Me.txtTdsDeduTotal.Size = New System.Drawing.Size(160, 21)
        Me.txtTdsDeduTotal.TabIndex = 106
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.Label63)
        Me.TableLayoutPanel3.Controls.Add(Me.Label64)
        Me.TableLayoutPanel3.Controls.Add(Me.Label65)
        Me.TableLayoutPanel3.Controls.Add(Me.Label66)
        Me.TableLayoutPanel3.Controls.Add(Me.Label67)
        Me.TableLayoutPanel3.Controls.Add(Me.Label68)
        Me.TableLayoutPanel3.Controls.Add(Me.Label69)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(442, 1156)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(388, 88)
        Me.TableLayoutPanel3.Text = "Table Layout Panel3"
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(8, 8)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(120, 20)
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(134, 8)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(120, 20)
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(260, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(120, 20)
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(8, 34)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(120, 20)
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(134, 34)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(120, 20)
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(260, 34)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(120, 20)
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(8, 60)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(120, 20)
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Controls.Add(Me.SprLessAllownace)
        Me.TableLayoutPanel4.Controls.Add(Me.SprAnyOtherIncome)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 1411)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(576, 362)
        Me.TableLayoutPanel4.Text = "Table Layout Panel4"
        '
        'SprLessAllownace
        '
        Me.SprLessAllownace.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprLessAllownace_Sheet1})
        Me.SprLessAllownace.Location = New System.Drawing.Point(8, 8)
        Me.SprLessAllownace.Name = "SprLessAllownace"
        Me.SprLessAllownace.Size = New System.Drawing.Size(560, 170)
        Me.SprLessAllownace.TabIndex = 116
        '
        'SprLessAllownace_Sheet1
        '
        Me.SprLessAllownace_Sheet1.Reset()
        Me.SprLessAllownace_Sheet1.SheetName = "Sheet1"
        Me.SprLessAllownace_Sheet1.ColumnCount = 2
        Me.SprLessAllownace_Sheet1.Columns.Get(0).Label = "Allowance Exempt u/s 10"
        Me.SprLessAllownace_Sheet1.Columns.Get(1).Label = "Amount"
        Me.SprLessAllownace_Sheet1.Columns.Get(1).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.SprLessAllownace_Sheet1.Columns.Get(0).Width = 200!
        '
        'SprAnyOtherIncome
        '
        Me.SprAnyOtherIncome.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprAnyOtherIncome_Sheet1})
        Me.SprAnyOtherIncome.Location = New System.Drawing.Point(8, 184)
        Me.SprAnyOtherIncome.Name = "SprAnyOtherIncome"
        Me.SprAnyOtherIncome.Size = New System.Drawing.Size(560, 170)
        Me.SprAnyOtherIncome.TabIndex = 118
        '
        'SprAnyOtherIncome_Sheet1
        '
        Me.SprAnyOtherIncome_Sheet1.Reset()
        Me.SprAnyOtherIncome_Sheet1.SheetName = "Sheet1"
        Me.SprAnyOtherIncome_Sheet1.ColumnCount = 2
        Me.SprAnyOtherIncome_Sheet1.Columns.Get(0).Label = "Other Income"
        Me.SprAnyOtherIncome_Sheet1.Columns.Get(1).Label = "Amount"
        Me.SprAnyOtherIncome_Sheet1.Columns.Get(1).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.SprAnyOtherIncome_Sheet1.Columns.Get(0).Width = 200!
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.SprTDSBIN)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.SprTDSCIN)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.txttotOtherDeduAmt)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.txttotInvestAmt)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.txtReceiptNo4)
        Me.GroupBox5.Controls.Add(Me.txtReceiptNo3)
        Me.GroupBox5.Controls.Add(Me.txtReceiptNo2)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.txtReceiptNo1)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.cboReturnType4)
        Me.GroupBox5.Controls.Add(Me.cboReturnType3)
        Me.GroupBox5.Controls.Add(Me.cboReturnType2)
        Me.GroupBox5.Controls.Add(Me.cboReturnType1)
        Me.GroupBox5.Controls.Add(Me.Label71)
        Me.GroupBox5.Controls.Add(Me.Label70)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.txt80CCEDeductibleAmt)
        Me.GroupBox5.Controls.Add(Me.Label73)
        Me.GroupBox5.Controls.Add(Me.txt80CCF)
        Me.GroupBox5.Controls.Add(Me.Label72)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 1779)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(576, 734)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        '
        'SprTDSBIN
        '
        Me.SprTDSBIN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprTDSBIN_Sheet1})
        Me.SprTDSBIN.Location = New System.Drawing.Point(8, 46)
        Me.SprTDSBIN.Name = "SprTDSBIN"
        Me.SprTDSBIN.Size = New System.Drawing.Size(560, 170)
        Me.SprTDSBIN.TabIndex = 122
        '
        'SprTDSBIN_Sheet1
        '
        Me.SprTDSBIN_Sheet1.Reset()
        Me.SprTDSBIN_Sheet1.SheetName = "Sheet1"
        Me.SprTDSBIN_Sheet1.ColumnCount = 4
        Me.SprTDSBIN_Sheet1.Columns.Get(0).Label = "Tax Deposited"
        Me.SprTDSBIN_Sheet1.Columns.Get(1).Label = "Receipt No. of Form 24G"
        Me.SprTDSBIN_Sheet1.Columns.Get(2).Label = "DDO Sequence No."
        Me.SprTDSBIN_Sheet1.Columns.Get(3).Label = "Date of Deposit"
        Me.SprTDSBIN_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 222)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 20)
        '
        'SprTDSCIN
        '
        Me.SprTDSCIN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprTDSCIN_Sheet1})
        Me.SprTDSCIN.Location = New System.Drawing.Point(8, 248)
        Me.SprTDSCIN.Name = "SprTDSCIN"
        Me.SprTDSCIN.Size = New System.Drawing.Size(560, 170)
        Me.SprTDSCIN.TabIndex = 125
        '
        'SprTDSCIN_Sheet1
        '
        Me.SprTDSCIN_Sheet1.Reset()
        Me.SprTDSCIN_Sheet1.SheetName = "Sheet1"
        Me.SprTDSCIN_Sheet1.ColumnCount = 4
        Me.SprTDSCIN_Sheet1.Columns.Get(0).Label = "Tax Deposited"
        Me.SprTDSCIN_Sheet1.Columns.Get(1).Label = "BSR Code"
        Me.SprTDSCIN_Sheet1.Columns.Get(2).Label = "Date of Deposit"
        Me.SprTDSCIN_Sheet1.Columns.Get(3).Label = "Challan Serial No."
        Me.SprTDSCIN_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(8, 424)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 20)
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(134, 424)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(120, 20)
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(260, 424)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 20)
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(8, 450)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120, 20)
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(134, 450)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 20)
        '
        'txttotOtherDeduAmt
        '
        Me.txttotOtherDeduAmt.Location = New System.Drawing.Point(260, 450)
        Me.txttotOtherDeduAmt.Name = "txttotOtherDeduAmt"
        Me.txttotOtherDeduAmt.Size = New System.Drawing.Size(160, 21)
        Me.txttotOtherDeduAmt.TabIndex = 132
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 477)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 20)
        '
        'txttotInvestAmt
        '
        Me.txttotInvestAmt.Location = New System.Drawing.Point(134, 477)
        Me.txttotInvestAmt.Name = "txttotInvestAmt"
        Me.txttotInvestAmt.Size = New System.Drawing.Size(160, 21)
        Me.txttotInvestAmt.TabIndex = 134
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(300, 477)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(120, 20)
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(8, 504)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(120, 20)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(134, 504)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 27)
        Me.Button4.TabIndex = 137
        Me.Button4.Text = "Button 4"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(250, 504)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 27)
        Me.Button3.TabIndex = 138
        Me.Button3.Text = "Button 3"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(366, 504)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 27)
        Me.Button2.TabIndex = 139
        Me.Button2.Text = "Button 2"
        '
        'txtReceiptNo4
        '
        Me.txtReceiptNo4.Location = New System.Drawing.Point(8, 537)
        Me.txtReceiptNo4.Name = "txtReceiptNo4"
        Me.txtReceiptNo4.Size = New System.Drawing.Size(160, 21)
        Me.txtReceiptNo4.TabIndex = 140
        '
        'txtReceiptNo3
        '
        Me.txtReceiptNo3.Location = New System.Drawing.Point(174, 537)
        Me.txtReceiptNo3.Name = "txtReceiptNo3"
        Me.txtReceiptNo3.Size = New System.Drawing.Size(160, 21)
        Me.txtReceiptNo3.TabIndex = 141
        '
        'txtReceiptNo2
        '
        Me.txtReceiptNo2.Location = New System.Drawing.Point(8, 564)
        Me.txtReceiptNo2.Name = "txtReceiptNo2"
        Me.txtReceiptNo2.Size = New System.Drawing.Size(160, 21)
        Me.txtReceiptNo2.TabIndex = 142
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(174, 564)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(120, 20)
        '
        'txtReceiptNo1
        '
        Me.txtReceiptNo1.Location = New System.Drawing.Point(300, 564)
        Me.txtReceiptNo1.Name = "txtReceiptNo1"
        Me.txtReceiptNo1.Size = New System.Drawing.Size(160, 21)
        Me.txtReceiptNo1.TabIndex = 144
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 591)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 27)
        Me.Button1.TabIndex = 145
        Me.Button1.Text = "Button 1"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(124, 591)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(120, 20)
        '
        'cboReturnType4
        '
        Me.cboReturnType4.Location = New System.Drawing.Point(250, 591)
        Me.cboReturnType4.Name = "cboReturnType4"
        Me.cboReturnType4.Size = New System.Drawing.Size(160, 21)
        Me.cboReturnType4.TabIndex = 147
        '
        'cboReturnType3
        '
        Me.cboReturnType3.Location = New System.Drawing.Point(8, 624)
        Me.cboReturnType3.Name = "cboReturnType3"
        Me.cboReturnType3.Size = New System.Drawing.Size(160, 21)
        Me.cboReturnType3.TabIndex = 148
        '
        'cboReturnType2
        '
        Me.cboReturnType2.Location = New System.Drawing.Point(174, 624)
        Me.cboReturnType2.Name = "cboReturnType2"
        Me.cboReturnType2.Size = New System.Drawing.Size(160, 21)
        Me.cboReturnType2.TabIndex = 149
        '
        'cboReturnType1
        '
        Me.cboReturnType1.Location = New System.Drawing.Point(8, 651)
        Me.cboReturnType1.Name = "cboReturnType1"
        Me.cboReturnType1.Size = New System.Drawing.Size(160, 21)
        Me.cboReturnType1.TabIndex = 150
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(174, 651)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(120, 20)
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(300, 651)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(120, 20)
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 678)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(120, 20)
        '
        'txt80CCEDeductibleAmt
        '
        Me.txt80CCEDeductibleAmt.Location = New System.Drawing.Point(134, 678)
        Me.txt80CCEDeductibleAmt.Name = "txt80CCEDeductibleAmt"
        Me.txt80CCEDeductibleAmt.Size = New System.Drawing.Size(160, 21)
        Me.txt80CCEDeductibleAmt.TabIndex = 154
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(300, 678)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(120, 20)
        '
        'txt80CCF
        '
        Me.txt80CCF.Location = New System.Drawing.Point(8, 705)
        Me.txt80CCF.Name = "txt80CCF"
        Me.txt80CCF.Size = New System.Drawing.Size(160, 21)
        Me.txt80CCF.TabIndex = 156
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(174, 705)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(120, 20)
        '
        'grpForm16Procedure
        '
        Me.grpForm16Procedure.Controls.Add(Me.Label77)
        Me.grpForm16Procedure.Controls.Add(Me.Label76)
        Me.grpForm16Procedure.Controls.Add(Me.Label75)
        Me.grpForm16Procedure.Controls.Add(Me.Label74)
        Me.grpForm16Procedure.Controls.Add(Me.Label79)
        Me.grpForm16Procedure.Controls.Add(Me.Label78)
        Me.grpForm16Procedure.Controls.Add(Me.Label81)
        Me.grpForm16Procedure.Controls.Add(Me.Label80)
        Me.grpForm16Procedure.Controls.Add(Me.butCloseProcedure)
        Me.grpForm16Procedure.Controls.Add(Me.LinkLabel1)
        Me.grpForm16Procedure.Controls.Add(Me.Label82)
        Me.grpForm16Procedure.Controls.Add(Me.Label83)
        Me.grpForm16Procedure.Controls.Add(Me.Label62)
        Me.grpForm16Procedure.Controls.Add(Me.Label91)
        Me.grpForm16Procedure.Controls.Add(Me.txtPreviousEmployerTaxableIncome)
        Me.grpForm16Procedure.Location = New System.Drawing.Point(8, 2519)
        Me.grpForm16Procedure.Name = "grpForm16Procedure"
        Me.grpForm16Procedure.Size = New System.Drawing.Size(428, 160)
        Me.grpForm16Procedure.Text = "Form16 Procedure"
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(8, 20)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(120, 20)
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(134, 20)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(120, 20)
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(260, 20)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(120, 20)
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(8, 46)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(120, 20)
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(134, 46)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(120, 20)
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(260, 46)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(120, 20)
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(8, 72)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(120, 20)
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(134, 72)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(120, 20)
        '
        'butCloseProcedure
        '
        Me.butCloseProcedure.Location = New System.Drawing.Point(260, 72)
        Me.butCloseProcedure.Name = "butCloseProcedure"
        Me.butCloseProcedure.Size = New System.Drawing.Size(110, 27)
        Me.butCloseProcedure.TabIndex = 167
        Me.butCloseProcedure.Text = "Close Procedure"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 105)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(130, 20)
        Me.LinkLabel1.TabIndex = 168
        Me.LinkLabel1.Text = "LinkLabel 1"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(144, 105)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(120, 20)
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(270, 105)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(120, 20)
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(8, 131)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(120, 20)
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(134, 131)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(120, 20)
        '
        'txtPreviousEmployerTaxableIncome
        '
        Me.txtPreviousEmployerTaxableIncome.Location = New System.Drawing.Point(260, 131)
        Me.txtPreviousEmployerTaxableIncome.Name = "txtPreviousEmployerTaxableIncome"
        Me.txtPreviousEmployerTaxableIncome.Size = New System.Drawing.Size(160, 21)
        Me.txtPreviousEmployerTaxableIncome.TabIndex = 173
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label139)
        Me.Panel1.Location = New System.Drawing.Point(442, 2519)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(136, 48)
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(8, 8)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(120, 20)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtFormSrNo)
        Me.Panel2.Location = New System.Drawing.Point(584, 2519)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(176, 48)
        '
        'txtFormSrNo
        '
        Me.txtFormSrNo.Location = New System.Drawing.Point(8, 8)
        Me.txtFormSrNo.Name = "txtFormSrNo"
        Me.txtFormSrNo.Size = New System.Drawing.Size(160, 21)
        Me.txtFormSrNo.TabIndex = 177
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboAssessmentYear)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.mskPeriodTo)
        Me.GroupBox2.Controls.Add(Me.mskPeriodFrom)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtGirNo)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 2685)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(428, 233)
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.Location = New System.Drawing.Point(8, 20)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(160, 21)
        Me.cboAssessmentYear.TabIndex = 179
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(174, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120, 20)
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.Location = New System.Drawing.Point(300, 20)
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(100, 21)
        Me.mskPeriodTo.TabIndex = 181
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.Location = New System.Drawing.Point(8, 47)
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(100, 21)
        Me.mskPeriodFrom.TabIndex = 182
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(114, 47)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 20)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(240, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120, 20)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 20)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(134, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        '
        'txtGirNo
        '
        Me.txtGirNo.Location = New System.Drawing.Point(260, 74)
        Me.txtGirNo.Name = "txtGirNo"
        Me.txtGirNo.Size = New System.Drawing.Size(160, 21)
        Me.txtGirNo.TabIndex = 187
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 101)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(134, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(260, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 127)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(134, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(260, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 153)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(134, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(260, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(134, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(260, 179)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(134, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(260, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(442, 2685)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(108, 48)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.Label35)
        Me.TableLayoutPanel1.Controls.Add(Me.Label36)
        Me.TableLayoutPanel1.Controls.Add(Me.Label37)
        Me.TableLayoutPanel1.Controls.Add(Me.Label38)
        Me.TableLayoutPanel1.Controls.Add(Me.Label39)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSalaryB)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSalaryC)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSalaryA)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTotalSalary)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLessAllowance)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBalance)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEntertainmentAllowance)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTaxOnEmployement)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAggrgate)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSalaryIncome)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGrossTotalIncome)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAnyOtherIncomeOfEmp)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9)
        Me.TableLayoutPanel1.Controls.Add(Me.SprInvestment)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.SetColumnSpan(Me.SprInvestment, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 2924)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(576, 426)
        Me.TableLayoutPanel1.Text = "Table Layout Panel1"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 20)
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(134, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 20)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(260, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 20)
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 34)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 20)
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(134, 34)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 20)
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(260, 34)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120, 20)
        '
        'txtSalaryB
        '
        Me.txtSalaryB.Location = New System.Drawing.Point(8, 60)
        Me.txtSalaryB.Name = "txtSalaryB"
        Me.txtSalaryB.Size = New System.Drawing.Size(160, 21)
        Me.txtSalaryB.TabIndex = 211
        '
        'txtSalaryC
        '
        Me.txtSalaryC.Location = New System.Drawing.Point(174, 60)
        Me.txtSalaryC.Name = "txtSalaryC"
        Me.txtSalaryC.Size = New System.Drawing.Size(160, 21)
        Me.txtSalaryC.TabIndex = 212
        '
        'txtSalaryA
        '
        Me.txtSalaryA.Location = New System.Drawing.Point(8, 87)
        Me.txtSalaryA.Name = "txtSalaryA"
        Me.txtSalaryA.Size = New System.Drawing.Size(160, 21)
        Me.txtSalaryA.TabIndex = 213
        '
        'txtTotalSalary
        '
        Me.txtTotalSalary.Location = New System.Drawing.Point(174, 87)
        Me.txtTotalSalary.Name = "txtTotalSalary"
        Me.txtTotalSalary.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalSalary.TabIndex = 214
        '
        'txtLessAllowance
        '
        Me.txtLessAllowance.Location = New System.Drawing.Point(8, 114)
        Me.txtLessAllowance.Name = "txtLessAllowance"
        Me.txtLessAllowance.Size = New System.Drawing.Size(160, 21)
        Me.txtLessAllowance.TabIndex = 215
        '
        'txtBalance
        '
        Me.txtBalance.Location = New System.Drawing.Point(174, 114)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(160, 21)
        Me.txtBalance.TabIndex = 216
        '
        'txtEntertainmentAllowance
        '
        Me.txtEntertainmentAllowance.Location = New System.Drawing.Point(8, 141)
        Me.txtEntertainmentAllowance.Name = "txtEntertainmentAllowance"
        Me.txtEntertainmentAllowance.Size = New System.Drawing.Size(160, 21)
        Me.txtEntertainmentAllowance.TabIndex = 217
        '
        'txtTaxOnEmployement
        '
        Me.txtTaxOnEmployement.Location = New System.Drawing.Point(174, 141)
        Me.txtTaxOnEmployement.Name = "txtTaxOnEmployement"
        Me.txtTaxOnEmployement.Size = New System.Drawing.Size(160, 21)
        Me.txtTaxOnEmployement.TabIndex = 218
        '
        'txtAggrgate
        '
        Me.txtAggrgate.Location = New System.Drawing.Point(8, 168)
        Me.txtAggrgate.Name = "txtAggrgate"
        Me.txtAggrgate.Size = New System.Drawing.Size(160, 21)
        Me.txtAggrgate.TabIndex = 219
        '
        'txtSalaryIncome
        '
        Me.txtSalaryIncome.Location = New System.Drawing.Point(174, 168)
        Me.txtSalaryIncome.Name = "txtSalaryIncome"
        Me.txtSalaryIncome.Size = New System.Drawing.Size(160, 21)
        Me.txtSalaryIncome.TabIndex = 220
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(8, 195)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(160, 21)
        Me.txtGrossTotalIncome.TabIndex = 221
        '
        'txtAnyOtherIncomeOfEmp
        '
        Me.txtAnyOtherIncomeOfEmp.Location = New System.Drawing.Point(174, 195)
        Me.txtAnyOtherIncomeOfEmp.Name = "txtAnyOtherIncomeOfEmp"
        Me.txtAnyOtherIncomeOfEmp.Size = New System.Drawing.Size(160, 21)
        Me.txtAnyOtherIncomeOfEmp.TabIndex = 222
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(340, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'SprInvestment
        '
        Me.SprInvestment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprInvestment_Sheet1})
        Me.SprInvestment.ContextMenuStrip = Me.ContextMenuStrip1
        Me.SprInvestment.Location = New System.Drawing.Point(8, 248)
        Me.SprInvestment.Name = "SprInvestment"
        Me.SprInvestment.Size = New System.Drawing.Size(560, 170)
        Me.SprInvestment.TabIndex = 225
        '
        'SprInvestment_Sheet1
        '
        Me.SprInvestment_Sheet1.Reset()
        Me.SprInvestment_Sheet1.SheetName = "Sheet1"
        Me.SprInvestment_Sheet1.ColumnCount = 3
        Me.SprInvestment_Sheet1.Columns.Get(0).Label = "Description"
        Me.SprInvestment_Sheet1.Columns.Get(1).Label = "Section"
        Me.SprInvestment_Sheet1.Columns.Get(2).Label = "Deductible Amount"
        Me.SprInvestment_Sheet1.Columns.Get(0).CellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType() With {.Editable = True, .Items = New String() {"Life Insurance Premia", "Public Provident Fund", "Statutory Provident Fund", "Recognised Provident Fund", "National Saving Certificate", "Accrued Interest on NSC", "House Loan Repayment (HBA)", "Unit Linked Insurance Plan", "Group Insurance Scheme", "IDBI Bonds", "ICICI Bonds", "Deferred Annuity Scheme", "Approved Superannuation Fund", "Tuition Fees", "Post Office Saving Bank (CTD)", "Eligible Equity Shares or Debentures", "Units of Approved Mutual Fund", "Central Government Security", "Deposit Scheme by Central Government", "Infrastructure Bonds", "Contribution to Pension Funds u/s 80CCC", "Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD", "Contribution by the Central Govt. to Pension Scheme u/s 80CCD", "Other(Specify)"}}
        Me.SprInvestment_Sheet1.Columns.Get(2).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.SprInvestment_Sheet1.Columns.Get(0).Width = 250!
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label92)
        Me.GroupBox3.Controls.Add(Me.txtTotalSal)
        Me.GroupBox3.Controls.Add(Me.Label95)
        Me.GroupBox3.Controls.Add(Me.Label100)
        Me.GroupBox3.Controls.Add(Me.txtSurcharge)
        Me.GroupBox3.Controls.Add(Me.Label101)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.Label102)
        Me.GroupBox3.Controls.Add(Me.Label103)
        Me.GroupBox3.Controls.Add(Me.txtTDSCurrEmployer)
        Me.GroupBox3.Controls.Add(Me.Label104)
        Me.GroupBox3.Controls.Add(Me.Label105)
        Me.GroupBox3.Controls.Add(Me.txtTDSPrevEmployer)
        Me.GroupBox3.Controls.Add(Me.txtTotalTDS)
        Me.GroupBox3.Controls.Add(Me.txtBalanceTaxPayable)
        Me.GroupBox3.Controls.Add(Me.cboPayeeList1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 3356)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(468, 183)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(134, 20)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(120, 20)
        '
        'txtTotalSal
        '
        Me.txtTotalSal.Location = New System.Drawing.Point(260, 20)
        Me.txtTotalSal.Name = "txtTotalSal"
        Me.txtTotalSal.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalSal.TabIndex = 230
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(8, 47)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(120, 20)
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(134, 47)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(120, 20)
        '
        'txtSurcharge
        '
        Me.txtSurcharge.Location = New System.Drawing.Point(260, 47)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(160, 21)
        Me.txtSurcharge.TabIndex = 233
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(8, 74)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(120, 20)
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(134, 74)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(120, 20)
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(260, 74)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(120, 20)
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(8, 100)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(120, 20)
        '
        'txtTDSCurrEmployer
        '
        Me.txtTDSCurrEmployer.Location = New System.Drawing.Point(134, 100)
        Me.txtTDSCurrEmployer.Name = "txtTDSCurrEmployer"
        Me.txtTDSCurrEmployer.Size = New System.Drawing.Size(160, 21)
        Me.txtTDSCurrEmployer.TabIndex = 238
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(300, 100)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(120, 20)
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(8, 127)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(120, 20)
        '
        'txtTDSPrevEmployer
        '
        Me.txtTDSPrevEmployer.Location = New System.Drawing.Point(134, 127)
        Me.txtTDSPrevEmployer.Name = "txtTDSPrevEmployer"
        Me.txtTDSPrevEmployer.Size = New System.Drawing.Size(160, 21)
        Me.txtTDSPrevEmployer.TabIndex = 241
        '
        'txtTotalTDS
        '
        Me.txtTotalTDS.Location = New System.Drawing.Point(300, 127)
        Me.txtTotalTDS.Name = "txtTotalTDS"
        Me.txtTotalTDS.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalTDS.TabIndex = 242
        '
        'txtBalanceTaxPayable
        '
        Me.txtBalanceTaxPayable.Location = New System.Drawing.Point(8, 154)
        Me.txtBalanceTaxPayable.Name = "txtBalanceTaxPayable"
        Me.txtBalanceTaxPayable.Size = New System.Drawing.Size(160, 21)
        Me.txtBalanceTaxPayable.TabIndex = 243
        '
        'cboPayeeList1
        '
        Me.cboPayeeList1.Location = New System.Drawing.Point(174, 154)
        Me.cboPayeeList1.Name = "cboPayeeList1"
        Me.cboPayeeList1.Size = New System.Drawing.Size(160, 21)
        Me.cboPayeeList1.TabIndex = 244
        '
        'frmForm16New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 3547)
        Me.Controls.Add(Me.sprDeductions)
        Me.Controls.Add(Me.TextBox73)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.grpForm16Procedure)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.AutoScroll = True
        Me.Name = "frmForm16New"
        Me.Text = "Form16 New"
        CType(Me.SprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprInvestment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSCIN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSCIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSBIN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSBIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprAnyOtherIncome_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprAnyOtherIncome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprLessAllownace_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprLessAllownace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTaxDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpForm16Procedure.ResumeLayout(False)
        Me.grpForm16Procedure.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
