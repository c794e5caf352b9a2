Partial Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EmployeeReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BranchWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassLevelWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CityWiseToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StateWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QualificationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithTheirCurrentPayScaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrganisationWiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionWithTotalPayToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaffPositionLevelClassWithTotalPayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BranchTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignationTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassLevelTransferReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JoinedLeftDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesJoinedFromOtherEmployerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesJoinedBetweenThePeriodToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesLeftBetweenThePeriodToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFESICReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeePFReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeESICReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ESICSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyPFPTDeductionDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFBalanceReportOfAnEmployeeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeaveDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeWiseLeaveSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyLeaveReportForAllEmployeeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearlyLeaveSummaryReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryIncrementDetailsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EmployeeWiseYToDSalarySummaryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearlySalarySummaryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlySalaryControlStatementToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalaryProjectionReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlexiblePlanDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForSelectedMonthOfFYToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForSelectedEmployeeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalaryIncrementDetailsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseSalaryIncrementDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterOfPaymentOfWagesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormNoXToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormNoIVToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttendanceRegisterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyReportOfSelectedEmployeeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyReportOfAllEmployeesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EarlyLateCountReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseAdvanceSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseLoanSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeInvestmentDeclarationReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeServiceBookToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftDetailsOfEmployeeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DeducteeReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupWiseToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CityWiseToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkStatusWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionDetailsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FYWiseToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeducteeWiseForAnyPeriodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReportToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanSummaryReportToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaserDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupWiseToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboReportFont = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRowHeight = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnExitReportSettings = New System.Windows.Forms.Button()
        Me.btbApplyReportSettings = New System.Windows.Forms.Button()
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ResidentialAreaWiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseYearlySalarySummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanSummaryReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseTDSReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboEmp_Ded_Purchaser = New System.Windows.Forms.ComboBox()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.filterPanel = New System.Windows.Forms.Panel()
        Me.cboYear = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.CustomizeReportGroupingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkPaymentModeAndBranch = New System.Windows.Forms.CheckBox()
        Me.chkPaymentMode = New System.Windows.Forms.CheckBox()
        Me.chkGroup = New System.Windows.Forms.CheckBox()
        Me.chkWorkingAT = New System.Windows.Forms.CheckBox()
        Me.btnSaveG = New System.Windows.Forms.Button()
        Me.btnCLoseGruping = New System.Windows.Forms.Button()
        Me.chkEmployementType = New System.Windows.Forms.CheckBox()
        Me.chkClass = New System.Windows.Forms.CheckBox()
        Me.chkDesignation = New System.Windows.Forms.CheckBox()
        Me.chkDepartment = New System.Windows.Forms.CheckBox()
        Me.pnlReportGroupingCriteria = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnFormatClose = New System.Windows.Forms.Button()
        Me.btnFormatOK = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboCellHorizontalAlighment = New System.Windows.Forms.ComboBox()
        Me.cboCellVerticalAlignment = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkTop = New System.Windows.Forms.CheckBox()
        Me.chkBottom = New System.Windows.Forms.CheckBox()
        Me.chkRight = New System.Windows.Forms.CheckBox()
        Me.chkLeft = New System.Windows.Forms.CheckBox()
        Me.txtBorderWidth = New System.Windows.Forms.TextBox()
        Me.lblBorderColor = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboCellBorderStyle = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnBorderColor = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblFillColor = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboCellFontSize = New System.Windows.Forms.ComboBox()
        Me.cboCellStyle = New System.Windows.Forms.ComboBox()
        Me.cboCellFont = New System.Windows.Forms.ComboBox()
        Me.txtPreview = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlFormatCells = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPrintCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtTopMargin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optPotrate = New System.Windows.Forms.RadioButton()
        Me.optLandScape = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPaperHeight = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPaperWidth = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.grpCustomSetting = New System.Windows.Forms.GroupBox()
        Me.txtPageTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optPageRange = New System.Windows.Forms.RadioButton()
        Me.optAllPages = New System.Windows.Forms.RadioButton()
        Me.txtPageFrom = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkUseAutoSetting = New System.Windows.Forms.CheckBox()
        Me.pnlPrintSetting = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.btnFillColor = New System.Windows.Forms.Button()
        Me.btnCellColor = New System.Windows.Forms.Button()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.chkEmployeeJoinedRange = New System.Windows.Forms.CheckBox()
        Me.mskFromDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskToDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EmployeeReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartmentWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignationWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassLevelWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CityWiseToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StateWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualificationWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithTheirCurrentPayScaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrganisationWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffPositionWithTotalPayToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffPositionLevelClassWithTotalPayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchTransferReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartmentTransferReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignationTransferReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassLevelTransferReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.JoinedLeftDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeesJoinedFromOtherEmployerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeesJoinedBetweenThePeriodToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeesLeftBetweenThePeriodToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFESICReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeePFReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeESICReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ESICSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyPFPTDeductionDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFBalanceReportOfAnEmployeeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeaveDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmployeeWiseLeaveSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyLeaveReportForAllEmployeeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearlyLeaveSummaryReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalaryIncrementDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CityWiseToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkStatusWiseToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionDetailsToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FYWiseToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaserWiseForAnyPeriodToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReportToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanSummaryReportToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ClientReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupWiseToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WardWiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnFiledToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnNotFiledToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblEmployee_Deductee = New System.Windows.Forms.Label()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.butPrintSetting = New System.Windows.Forms.Button()
        Me.btnCustomize = New System.Windows.Forms.Button()
        Me.btnFormat = New System.Windows.Forms.Button()
        Me.btnExport1 = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkIncludeLeftEmployee = New System.Windows.Forms.CheckBox()
        Me.sprReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHiddenColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeReportStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EMailEalryLateReportToAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAmountWithoutDecimalDigitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlCustomize = New System.Windows.Forms.Panel()
        Me.sprColumnList = New FarPoint.Win.Spread.FpSpread()
        Me.sprColumnList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblCustomizeReportText = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLeftJoin = New System.Windows.Forms.Panel()
        Me.cboOrganizationName = New System.Windows.Forms.ComboBox()
        Me.BonusPaymentSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboPaperSize1 = New System.Windows.Forms.ComboBox()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.filterPanel.SuspendLayout()
        Me.pnlReportGroupingCriteria.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlFormatCells.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpCustomSetting.SuspendLayout()
        Me.pnlPrintSetting.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlCustomize.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnlLeftJoin.SuspendLayout()
        Me.SuspendLayout()
        '
        'EmployeeWiseYToDSalarySummaryToolStripMenuItem1
        '
        Me.EmployeeWiseYToDSalarySummaryToolStripMenuItem1.Name = "EmployeeWiseYToDSalarySummaryToolStripMenuItem1"
        Me.EmployeeWiseYToDSalarySummaryToolStripMenuItem1.Text = "Employee Wise Y To D Salary Summary"
        '
        'YearlySalarySummaryToolStripMenuItem1
        '
        Me.YearlySalarySummaryToolStripMenuItem1.Name = "YearlySalarySummaryToolStripMenuItem1"
        Me.YearlySalarySummaryToolStripMenuItem1.Text = "Yearly Salary Summary"
        '
        'MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem
        '
        Me.MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Name = "MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem"
        Me.MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Text = "Monthly Salary Details With Current Pay Scale"
        '
        'MonthlySalaryControlStatementToolStripMenuItem1
        '
        Me.MonthlySalaryControlStatementToolStripMenuItem1.Name = "MonthlySalaryControlStatementToolStripMenuItem1"
        Me.MonthlySalaryControlStatementToolStripMenuItem1.Text = "Monthly Salary Control Statement"
        '
        'SalaryProjectionReportToolStripMenuItem1
        '
        Me.SalaryProjectionReportToolStripMenuItem1.Name = "SalaryProjectionReportToolStripMenuItem1"
        Me.SalaryProjectionReportToolStripMenuItem1.Text = "Salary Projection Report"
        '
        'FlexiblePlanDetailsToolStripMenuItem1
        '
        Me.FlexiblePlanDetailsToolStripMenuItem1.Name = "FlexiblePlanDetailsToolStripMenuItem1"
        Me.FlexiblePlanDetailsToolStripMenuItem1.Text = "Flexible Plan Details"
        '
        'ForSelectedMonthOfFYToolStripMenuItem1
        '
        Me.ForSelectedMonthOfFYToolStripMenuItem1.Name = "ForSelectedMonthOfFYToolStripMenuItem1"
        Me.ForSelectedMonthOfFYToolStripMenuItem1.Text = "For Selected Month Of FY"
        '
        'ForSelectedEmployeeToolStripMenuItem1
        '
        Me.ForSelectedEmployeeToolStripMenuItem1.Name = "ForSelectedEmployeeToolStripMenuItem1"
        Me.ForSelectedEmployeeToolStripMenuItem1.Text = "For Selected Employee"
        '
        'PaymentDetailsToolStripMenuItem1
        '
        Me.PaymentDetailsToolStripMenuItem1.Name = "PaymentDetailsToolStripMenuItem1"
        Me.PaymentDetailsToolStripMenuItem1.Text = "Payment Details"
        '
        'SalaryIncrementDetailsToolStripMenuItem2
        '
        Me.SalaryIncrementDetailsToolStripMenuItem2.Name = "SalaryIncrementDetailsToolStripMenuItem2"
        Me.SalaryIncrementDetailsToolStripMenuItem2.Text = "Salary Increment Details"
        '
        'EmployeeWiseSalaryIncrementDetailsToolStripMenuItem
        '
        Me.EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Name = "EmployeeWiseSalaryIncrementDetailsToolStripMenuItem"
        Me.EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Text = "Employee Wise Salary Increment Details"
        '
        'RegisterOfPaymentOfWagesToolStripMenuItem1
        '
        Me.RegisterOfPaymentOfWagesToolStripMenuItem1.Name = "RegisterOfPaymentOfWagesToolStripMenuItem1"
        Me.RegisterOfPaymentOfWagesToolStripMenuItem1.Text = "Register Of Payment Of Wages"
        '
        'FormNoXToolStripMenuItem1
        '
        Me.FormNoXToolStripMenuItem1.Name = "FormNoXToolStripMenuItem1"
        Me.FormNoXToolStripMenuItem1.Text = "Form No X"
        '
        'FormNoIVToolStripMenuItem1
        '
        Me.FormNoIVToolStripMenuItem1.Name = "FormNoIVToolStripMenuItem1"
        Me.FormNoIVToolStripMenuItem1.Text = "Form No IV"
        '
        'AttendanceRegisterToolStripMenuItem1
        '
        Me.AttendanceRegisterToolStripMenuItem1.Name = "AttendanceRegisterToolStripMenuItem1"
        Me.AttendanceRegisterToolStripMenuItem1.Text = "Attendance Register"
        '
        'MonthlyReportOfSelectedEmployeeToolStripMenuItem1
        '
        Me.MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Name = "MonthlyReportOfSelectedEmployeeToolStripMenuItem1"
        Me.MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Text = "Monthly Report Of Selected Employee"
        '
        'MonthlyReportOfAllEmployeesToolStripMenuItem1
        '
        Me.MonthlyReportOfAllEmployeesToolStripMenuItem1.Name = "MonthlyReportOfAllEmployeesToolStripMenuItem1"
        Me.MonthlyReportOfAllEmployeesToolStripMenuItem1.Text = "Monthly Report Of All Employees"
        '
        'EarlyLateCountReportToolStripMenuItem1
        '
        Me.EarlyLateCountReportToolStripMenuItem1.Name = "EarlyLateCountReportToolStripMenuItem1"
        Me.EarlyLateCountReportToolStripMenuItem1.Text = "Early Late Count Report"
        '
        'EmployeeWiseAdvanceSummaryReportToolStripMenuItem1
        '
        Me.EmployeeWiseAdvanceSummaryReportToolStripMenuItem1.Name = "EmployeeWiseAdvanceSummaryReportToolStripMenuItem1"
        Me.EmployeeWiseAdvanceSummaryReportToolStripMenuItem1.Text = "Employee Wise Advance Summary Report"
        '
        'EmployeeWiseLoanSummaryReportToolStripMenuItem1
        '
        Me.EmployeeWiseLoanSummaryReportToolStripMenuItem1.Name = "EmployeeWiseLoanSummaryReportToolStripMenuItem1"
        Me.EmployeeWiseLoanSummaryReportToolStripMenuItem1.Text = "Employee Wise Loan Summary Report"
        '
        'EmployeeInvestmentDeclarationReportToolStripMenuItem1
        '
        Me.EmployeeInvestmentDeclarationReportToolStripMenuItem1.Name = "EmployeeInvestmentDeclarationReportToolStripMenuItem1"
        Me.EmployeeInvestmentDeclarationReportToolStripMenuItem1.Text = "Employee Investment Declaration Report"
        '
        'EmployeeServiceBookToolStripMenuItem1
        '
        Me.EmployeeServiceBookToolStripMenuItem1.Name = "EmployeeServiceBookToolStripMenuItem1"
        Me.EmployeeServiceBookToolStripMenuItem1.Text = "Employee Service Book"
        '
        'ShiftDetailsOfEmployeeToolStripMenuItem1
        '
        Me.ShiftDetailsOfEmployeeToolStripMenuItem1.Name = "ShiftDetailsOfEmployeeToolStripMenuItem1"
        Me.ShiftDetailsOfEmployeeToolStripMenuItem1.Text = "Shift Details Of Employee"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        '
        'DeducteeReportToolStripMenuItem
        '
        Me.DeducteeReportToolStripMenuItem.Name = "DeducteeReportToolStripMenuItem"
        Me.DeducteeReportToolStripMenuItem.Text = "Deductee Report"
        '
        'GroupWiseToolStripMenuItem3
        '
        Me.GroupWiseToolStripMenuItem3.Name = "GroupWiseToolStripMenuItem3"
        Me.GroupWiseToolStripMenuItem3.Text = "Group Wise"
        '
        'CityWiseToolStripMenuItem4
        '
        Me.CityWiseToolStripMenuItem4.Name = "CityWiseToolStripMenuItem4"
        Me.CityWiseToolStripMenuItem4.Text = "City Wise"
        '
        'WorkStatusWiseToolStripMenuItem1
        '
        Me.WorkStatusWiseToolStripMenuItem1.Name = "WorkStatusWiseToolStripMenuItem1"
        Me.WorkStatusWiseToolStripMenuItem1.Text = "Work Status Wise"
        '
        'TransactionDetailsToolStripMenuItem2
        '
        Me.TransactionDetailsToolStripMenuItem2.Name = "TransactionDetailsToolStripMenuItem2"
        Me.TransactionDetailsToolStripMenuItem2.Text = "Transaction Details"
        '
        'FYWiseToolStripMenuItem2
        '
        Me.FYWiseToolStripMenuItem2.Name = "FYWiseToolStripMenuItem2"
        Me.FYWiseToolStripMenuItem2.Text = "FY Wise"
        '
        'DeducteeWiseForAnyPeriodToolStripMenuItem
        '
        Me.DeducteeWiseForAnyPeriodToolStripMenuItem.Name = "DeducteeWiseForAnyPeriodToolStripMenuItem"
        Me.DeducteeWiseForAnyPeriodToolStripMenuItem.Text = "Deductee Wise For Any Period"
        '
        'ChallanReportToolStripMenuItem3
        '
        Me.ChallanReportToolStripMenuItem3.Name = "ChallanReportToolStripMenuItem3"
        Me.ChallanReportToolStripMenuItem3.Text = "Challan Report"
        '
        'ChallanSummaryReportToolStripMenuItem3
        '
        Me.ChallanSummaryReportToolStripMenuItem3.Name = "ChallanSummaryReportToolStripMenuItem3"
        Me.ChallanSummaryReportToolStripMenuItem3.Text = "Challan Summary Report"
        '
        'PurchaserDetailsToolStripMenuItem
        '
        Me.PurchaserDetailsToolStripMenuItem.Name = "PurchaserDetailsToolStripMenuItem"
        Me.PurchaserDetailsToolStripMenuItem.Text = "Purchaser Details"
        '
        'GroupWiseToolStripMenuItem4
        '
        Me.GroupWiseToolStripMenuItem4.Name = "GroupWiseToolStripMenuItem4"
        Me.GroupWiseToolStripMenuItem4.Text = "Group Wise"
        '
        'cboReportFont
        '
        Me.cboReportFont.Location = New System.Drawing.Point(134, 210)
        Me.cboReportFont.Name = "cboReportFont"
        Me.cboReportFont.Size = New System.Drawing.Size(160, 21)
        Me.cboReportFont.TabIndex = 36
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 210)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        '
        'txtRowHeight
        '
        Me.txtRowHeight.Location = New System.Drawing.Point(134, 237)
        Me.txtRowHeight.Name = "txtRowHeight"
        Me.txtRowHeight.Size = New System.Drawing.Size(160, 21)
        Me.txtRowHeight.TabIndex = 38
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'btnExitReportSettings
        '
        Me.btnExitReportSettings.Location = New System.Drawing.Point(288, 264)
        Me.btnExitReportSettings.Name = "btnExitReportSettings"
        Me.btnExitReportSettings.Size = New System.Drawing.Size(110, 27)
        Me.btnExitReportSettings.TabIndex = 40
        Me.btnExitReportSettings.Text = "Exit Report Settings"
        '
        'btbApplyReportSettings
        '
        Me.btbApplyReportSettings.Location = New System.Drawing.Point(178, 264)
        Me.btbApplyReportSettings.Name = "btbApplyReportSettings"
        Me.btbApplyReportSettings.Size = New System.Drawing.Size(110, 27)
        Me.btbApplyReportSettings.TabIndex = 41
        Me.btbApplyReportSettings.Text = "btb Apply Report Settings"
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        '
        'ResidentialAreaWiseToolStripMenuItem
        '
        Me.ResidentialAreaWiseToolStripMenuItem.Name = "ResidentialAreaWiseToolStripMenuItem"
        Me.ResidentialAreaWiseToolStripMenuItem.Text = "Residential Area Wise"
        '
        'EmployeeWiseYearlySalarySummaryToolStripMenuItem
        '
        Me.EmployeeWiseYearlySalarySummaryToolStripMenuItem.Name = "EmployeeWiseYearlySalarySummaryToolStripMenuItem"
        Me.EmployeeWiseYearlySalarySummaryToolStripMenuItem.Text = "Employee Wise Yearly Salary Summary"
        '
        'ChallanReportToolStripMenuItem
        '
        Me.ChallanReportToolStripMenuItem.Name = "ChallanReportToolStripMenuItem"
        Me.ChallanReportToolStripMenuItem.Text = "Challan Report"
        '
        'ChallanSummaryReportToolStripMenuItem
        '
        Me.ChallanSummaryReportToolStripMenuItem.Name = "ChallanSummaryReportToolStripMenuItem"
        Me.ChallanSummaryReportToolStripMenuItem.Text = "Challan Summary Report"
        '
        'EmployeeWiseTDSReportToolStripMenuItem
        '
        Me.EmployeeWiseTDSReportToolStripMenuItem.Name = "EmployeeWiseTDSReportToolStripMenuItem"
        Me.EmployeeWiseTDSReportToolStripMenuItem.Text = "Employee Wise TDS Report"
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(380, 5)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(120, 20)
        Me.lblMonth.Text = "Month"
        '
        'cboEmp_Ded_Purchaser
        '
        Me.cboEmp_Ded_Purchaser.Location = New System.Drawing.Point(140, 3)
        Me.cboEmp_Ded_Purchaser.Name = "cboEmp_Ded_Purchaser"
        Me.cboEmp_Ded_Purchaser.Size = New System.Drawing.Size(160, 21)
        Me.cboEmp_Ded_Purchaser.TabIndex = 49
        '
        'cboPeriod
        '
        Me.cboPeriod.Location = New System.Drawing.Point(500, 3)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(160, 21)
        Me.cboPeriod.TabIndex = 50
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Items.AddRange(New Object() {"Monthly", "Quarterly", "Annually"})
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(450, 5)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(120, 20)
        Me.lblPeriod.Text = "Period"
        '
        'cboMonth
        '
        Me.cboMonth.Location = New System.Drawing.Point(480, 3)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(160, 21)
        Me.cboMonth.TabIndex = 52
        '
        'filterPanel
        '
        Me.filterPanel.Controls.Add(Me.lblEmployee_Deductee)
        Me.filterPanel.Controls.Add(Me.cboEmp_Ded_Purchaser)
        Me.filterPanel.Controls.Add(Me.lblBranch)
        Me.filterPanel.Controls.Add(Me.cboBranch)
        Me.filterPanel.Controls.Add(Me.lblMonth)
        Me.filterPanel.Controls.Add(Me.cboMonth)
        Me.filterPanel.Controls.Add(Me.cboYear)
        Me.filterPanel.Controls.Add(Me.lblYear)
        Me.filterPanel.Controls.Add(Me.lblPeriod)
        Me.filterPanel.Controls.Add(Me.cboPeriod)
        Me.filterPanel.Controls.Add(Me.pnlLeftJoin)
        Me.filterPanel.Location = New System.Drawing.Point(8, 68)
        Me.filterPanel.Name = "filterPanel"
        Me.filterPanel.Size = New System.Drawing.Size(668, 30)
        '
        'cboYear
        '
        Me.cboYear.Location = New System.Drawing.Point(380, 3)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(160, 21)
        Me.cboYear.TabIndex = 54
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(350, 5)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(120, 20)
        Me.lblYear.Text = "Year"
        '
        'CustomizeReportGroupingToolStripMenuItem
        '
        Me.CustomizeReportGroupingToolStripMenuItem.Name = "CustomizeReportGroupingToolStripMenuItem"
        Me.CustomizeReportGroupingToolStripMenuItem.Text = "Customize Report Grouping"
        '
        'chkPaymentModeAndBranch
        '
        Me.chkPaymentModeAndBranch.Location = New System.Drawing.Point(300, 8)
        Me.chkPaymentModeAndBranch.Name = "chkPaymentModeAndBranch"
        Me.chkPaymentModeAndBranch.Size = New System.Drawing.Size(170, 20)
        Me.chkPaymentModeAndBranch.TabIndex = 57
        Me.chkPaymentModeAndBranch.Text = "Payment Mode And Branch"
        '
        'chkPaymentMode
        '
        Me.chkPaymentMode.Location = New System.Drawing.Point(8, 35)
        Me.chkPaymentMode.Name = "chkPaymentMode"
        Me.chkPaymentMode.Size = New System.Drawing.Size(170, 20)
        Me.chkPaymentMode.TabIndex = 58
        Me.chkPaymentMode.Text = "Payment Mode"
        '
        'chkGroup
        '
        Me.chkGroup.Location = New System.Drawing.Point(184, 35)
        Me.chkGroup.Name = "chkGroup"
        Me.chkGroup.Size = New System.Drawing.Size(170, 20)
        Me.chkGroup.TabIndex = 59
        Me.chkGroup.Text = "Group"
        '
        'chkWorkingAT
        '
        Me.chkWorkingAT.Location = New System.Drawing.Point(8, 61)
        Me.chkWorkingAT.Name = "chkWorkingAT"
        Me.chkWorkingAT.Size = New System.Drawing.Size(170, 20)
        Me.chkWorkingAT.TabIndex = 60
        Me.chkWorkingAT.Text = "Working AT"
        '
        'btnSaveG
        '
        Me.btnSaveG.Location = New System.Drawing.Point(184, 61)
        Me.btnSaveG.Name = "btnSaveG"
        Me.btnSaveG.Size = New System.Drawing.Size(110, 27)
        Me.btnSaveG.TabIndex = 61
        Me.btnSaveG.Text = "Save G"
        '
        'btnCLoseGruping
        '
        Me.btnCLoseGruping.Location = New System.Drawing.Point(300, 61)
        Me.btnCLoseGruping.Name = "btnCLoseGruping"
        Me.btnCLoseGruping.Size = New System.Drawing.Size(110, 27)
        Me.btnCLoseGruping.TabIndex = 62
        Me.btnCLoseGruping.Text = "C Lose Gruping"
        '
        'chkEmployementType
        '
        Me.chkEmployementType.Location = New System.Drawing.Point(8, 94)
        Me.chkEmployementType.Name = "chkEmployementType"
        Me.chkEmployementType.Size = New System.Drawing.Size(170, 20)
        Me.chkEmployementType.TabIndex = 63
        Me.chkEmployementType.Text = "Employement Type"
        '
        'chkClass
        '
        Me.chkClass.Location = New System.Drawing.Point(184, 94)
        Me.chkClass.Name = "chkClass"
        Me.chkClass.Size = New System.Drawing.Size(170, 20)
        Me.chkClass.TabIndex = 64
        Me.chkClass.Text = "Class"
        '
        'chkDesignation
        '
        Me.chkDesignation.Location = New System.Drawing.Point(8, 120)
        Me.chkDesignation.Name = "chkDesignation"
        Me.chkDesignation.Size = New System.Drawing.Size(170, 20)
        Me.chkDesignation.TabIndex = 65
        Me.chkDesignation.Text = "Designation"
        '
        'chkDepartment
        '
        Me.chkDepartment.Location = New System.Drawing.Point(184, 120)
        Me.chkDepartment.Name = "chkDepartment"
        Me.chkDepartment.Size = New System.Drawing.Size(170, 20)
        Me.chkDepartment.TabIndex = 66
        Me.chkDepartment.Text = "Department"
        '
        'pnlReportGroupingCriteria
        '
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkPaymentModeAndBranch)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkPaymentMode)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkGroup)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkWorkingAT)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.btnSaveG)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.btnCLoseGruping)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkEmployementType)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkClass)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkDesignation)
        Me.pnlReportGroupingCriteria.Controls.Add(Me.chkDepartment)
        Me.pnlReportGroupingCriteria.Location = New System.Drawing.Point(492, 68)
        Me.pnlReportGroupingCriteria.Name = "pnlReportGroupingCriteria"
        Me.pnlReportGroupingCriteria.Visible = False
        Me.pnlReportGroupingCriteria.Size = New System.Drawing.Size(478, 148)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(134, 214)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120, 20)
        '
        'btnFormatClose
        '
        Me.btnFormatClose.Location = New System.Drawing.Point(376, 214)
        Me.btnFormatClose.Name = "btnFormatClose"
        Me.btnFormatClose.Size = New System.Drawing.Size(110, 27)
        Me.btnFormatClose.TabIndex = 70
        Me.btnFormatClose.Text = "Format Close"
        '
        'btnFormatOK
        '
        Me.btnFormatOK.Location = New System.Drawing.Point(260, 214)
        Me.btnFormatOK.Name = "btnFormatOK"
        Me.btnFormatOK.Size = New System.Drawing.Size(110, 27)
        Me.btnFormatOK.TabIndex = 71
        Me.btnFormatOK.Text = "Format OK"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(490, 200)
        Me.TabControl1.TabIndex = 72
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboCellHorizontalAlighment)
        Me.TabPage1.Controls.Add(Me.cboCellVerticalAlignment)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(482, 174)
        '
        'cboCellHorizontalAlighment
        '
        Me.cboCellHorizontalAlighment.Location = New System.Drawing.Point(8, 8)
        Me.cboCellHorizontalAlighment.Name = "cboCellHorizontalAlighment"
        Me.cboCellHorizontalAlighment.Size = New System.Drawing.Size(160, 21)
        Me.cboCellHorizontalAlighment.TabIndex = 74
        '
        'cboCellVerticalAlignment
        '
        Me.cboCellVerticalAlignment.Location = New System.Drawing.Point(174, 8)
        Me.cboCellVerticalAlignment.Name = "cboCellVerticalAlignment"
        Me.cboCellVerticalAlignment.Size = New System.Drawing.Size(160, 21)
        Me.cboCellVerticalAlignment.TabIndex = 75
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(340, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(134, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 20)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(482, 174)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkTop)
        Me.GroupBox4.Controls.Add(Me.chkBottom)
        Me.GroupBox4.Controls.Add(Me.chkRight)
        Me.GroupBox4.Controls.Add(Me.chkLeft)
        Me.GroupBox4.Controls.Add(Me.txtBorderWidth)
        Me.GroupBox4.Controls.Add(Me.lblBorderColor)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.cboCellBorderStyle)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.btnBorderColor)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(468, 160)
        '
        'chkTop
        '
        Me.chkTop.Location = New System.Drawing.Point(8, 20)
        Me.chkTop.Name = "chkTop"
        Me.chkTop.Size = New System.Drawing.Size(170, 20)
        Me.chkTop.TabIndex = 81
        Me.chkTop.Text = "Top"
        '
        'chkBottom
        '
        Me.chkBottom.Location = New System.Drawing.Point(184, 20)
        Me.chkBottom.Name = "chkBottom"
        Me.chkBottom.Size = New System.Drawing.Size(170, 20)
        Me.chkBottom.TabIndex = 82
        Me.chkBottom.Text = "Bottom"
        '
        'chkRight
        '
        Me.chkRight.Location = New System.Drawing.Point(8, 46)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.Size = New System.Drawing.Size(170, 20)
        Me.chkRight.TabIndex = 83
        Me.chkRight.Text = "Right"
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(184, 46)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(170, 20)
        Me.chkLeft.TabIndex = 84
        Me.chkLeft.Text = "Left"
        '
        'txtBorderWidth
        '
        Me.txtBorderWidth.Location = New System.Drawing.Point(8, 72)
        Me.txtBorderWidth.Name = "txtBorderWidth"
        Me.txtBorderWidth.Size = New System.Drawing.Size(160, 21)
        Me.txtBorderWidth.TabIndex = 85
        '
        'lblBorderColor
        '
        Me.lblBorderColor.Location = New System.Drawing.Point(174, 72)
        Me.lblBorderColor.Name = "lblBorderColor"
        Me.lblBorderColor.Size = New System.Drawing.Size(120, 20)
        Me.lblBorderColor.Text = "Border Color"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(300, 72)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120, 20)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 99)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 20)
        '
        'cboCellBorderStyle
        '
        Me.cboCellBorderStyle.Location = New System.Drawing.Point(134, 99)
        Me.cboCellBorderStyle.Name = "cboCellBorderStyle"
        Me.cboCellBorderStyle.Size = New System.Drawing.Size(160, 21)
        Me.cboCellBorderStyle.TabIndex = 89
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(300, 99)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 20)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 126)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 20)
        '
        'btnBorderColor
        '
        Me.btnBorderColor.Location = New System.Drawing.Point(134, 126)
        Me.btnBorderColor.Name = "btnBorderColor"
        Me.btnBorderColor.Size = New System.Drawing.Size(110, 27)
        Me.btnBorderColor.TabIndex = 92
        Me.btnBorderColor.Text = "Border Color"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnFillColor)
        Me.TabPage4.Controls.Add(Me.lblFillColor)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(482, 174)
        '
        'lblFillColor
        '
        Me.lblFillColor.Location = New System.Drawing.Point(124, 12)
        Me.lblFillColor.Name = "lblFillColor"
        Me.lblFillColor.Size = New System.Drawing.Size(120, 20)
        Me.lblFillColor.Text = "Fill Color"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 41)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 20)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(134, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 20)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnCellColor)
        Me.TabPage2.Controls.Add(Me.lblColor)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.cboCellFontSize)
        Me.TabPage2.Controls.Add(Me.cboCellStyle)
        Me.TabPage2.Controls.Add(Me.cboCellFont)
        Me.TabPage2.Controls.Add(Me.txtPreview)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(482, 174)
        '
        'lblColor
        '
        Me.lblColor.Location = New System.Drawing.Point(124, 12)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(120, 20)
        Me.lblColor.Text = "Color"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 41)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 20)
        '
        'cboCellFontSize
        '
        Me.cboCellFontSize.Location = New System.Drawing.Point(134, 41)
        Me.cboCellFontSize.Name = "cboCellFontSize"
        Me.cboCellFontSize.Size = New System.Drawing.Size(160, 21)
        Me.cboCellFontSize.TabIndex = 100
        '
        'cboCellStyle
        '
        Me.cboCellStyle.Location = New System.Drawing.Point(300, 41)
        Me.cboCellStyle.Name = "cboCellStyle"
        Me.cboCellStyle.Size = New System.Drawing.Size(160, 21)
        Me.cboCellStyle.TabIndex = 101
        '
        'cboCellFont
        '
        Me.cboCellFont.Location = New System.Drawing.Point(8, 68)
        Me.cboCellFont.Name = "cboCellFont"
        Me.cboCellFont.Size = New System.Drawing.Size(160, 21)
        Me.cboCellFont.TabIndex = 102
        '
        'txtPreview
        '
        Me.txtPreview.Location = New System.Drawing.Point(174, 68)
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.Size = New System.Drawing.Size(160, 21)
        Me.txtPreview.TabIndex = 103
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(340, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 95)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 20)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(134, 95)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 20)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(260, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 121)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'pnlFormatCells
        '
        Me.pnlFormatCells.Controls.Add(Me.TabControl1)
        Me.pnlFormatCells.Controls.Add(Me.Label1)
        Me.pnlFormatCells.Controls.Add(Me.Label31)
        Me.pnlFormatCells.Controls.Add(Me.btnFormatOK)
        Me.pnlFormatCells.Controls.Add(Me.btnFormatClose)
        Me.pnlFormatCells.Location = New System.Drawing.Point(482, 249)
        Me.pnlFormatCells.Name = "pnlFormatCells"
        Me.pnlFormatCells.Visible = False
        Me.pnlFormatCells.Size = New System.Drawing.Size(506, 249)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(442, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'btnPrintCancel
        '
        Me.btnPrintCancel.Location = New System.Drawing.Point(442, 82)
        Me.btnPrintCancel.Name = "btnPrintCancel"
        Me.btnPrintCancel.Size = New System.Drawing.Size(110, 27)
        Me.btnPrintCancel.TabIndex = 111
        Me.btnPrintCancel.Text = "Print Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtTopMargin)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 75)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.Location = New System.Drawing.Point(134, 20)
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(160, 21)
        Me.txtLeftMargin.TabIndex = 114
        '
        'txtTopMargin
        '
        Me.txtTopMargin.Location = New System.Drawing.Point(300, 20)
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(160, 21)
        Me.txtTopMargin.TabIndex = 115
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optPotrate)
        Me.GroupBox3.Controls.Add(Me.optLandScape)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 339)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(362, 48)
        '
        'optPotrate
        '
        Me.optPotrate.Location = New System.Drawing.Point(8, 20)
        Me.optPotrate.Name = "optPotrate"
        Me.optPotrate.Size = New System.Drawing.Size(170, 20)
        Me.optPotrate.TabIndex = 118
        Me.optPotrate.Text = "Potrate"
        '
        'optLandScape
        '
        Me.optLandScape.Location = New System.Drawing.Point(184, 20)
        Me.optLandScape.Name = "optLandScape"
        Me.optLandScape.Size = New System.Drawing.Size(170, 20)
        Me.optLandScape.TabIndex = 119
        Me.optLandScape.Text = "Land Scape"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.cboPrinter)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtPaperHeight)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtPaperWidth)
        Me.GroupBox2.Controls.Add(Me.cmdOk)
        Me.GroupBox2.Controls.Add(Me.cboPaperSize1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(428, 136)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        '
        'cboPrinter
        '
        Me.cboPrinter.Location = New System.Drawing.Point(134, 20)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(160, 21)
        Me.cboPrinter.TabIndex = 122
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(300, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 20)
        '
        'txtPaperHeight
        '
        Me.txtPaperHeight.Location = New System.Drawing.Point(8, 47)
        Me.txtPaperHeight.Name = "txtPaperHeight"
        Me.txtPaperHeight.Size = New System.Drawing.Size(160, 21)
        Me.txtPaperHeight.TabIndex = 124
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(174, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(300, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'txtPaperWidth
        '
        Me.txtPaperWidth.Location = New System.Drawing.Point(8, 74)
        Me.txtPaperWidth.Name = "txtPaperWidth"
        Me.txtPaperWidth.Size = New System.Drawing.Size(160, 21)
        Me.txtPaperWidth.TabIndex = 127
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(174, 74)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(110, 27)
        Me.cmdOk.TabIndex = 128
        Me.cmdOk.Text = "Ok"
        '
        'grpCustomSetting
        '
        Me.grpCustomSetting.Controls.Add(Me.txtPageTo)
        Me.grpCustomSetting.Controls.Add(Me.Label7)
        Me.grpCustomSetting.Controls.Add(Me.optPageRange)
        Me.grpCustomSetting.Controls.Add(Me.optAllPages)
        Me.grpCustomSetting.Controls.Add(Me.txtPageFrom)
        Me.grpCustomSetting.Controls.Add(Me.Label5)
        Me.grpCustomSetting.Controls.Add(Me.chkUseAutoSetting)
        Me.grpCustomSetting.Location = New System.Drawing.Point(8, 231)
        Me.grpCustomSetting.Name = "grpCustomSetting"
        Me.grpCustomSetting.Size = New System.Drawing.Size(478, 102)
        Me.grpCustomSetting.Text = "Custom Setting"
        '
        'txtPageTo
        '
        Me.txtPageTo.Location = New System.Drawing.Point(8, 20)
        Me.txtPageTo.Name = "txtPageTo"
        Me.txtPageTo.Size = New System.Drawing.Size(160, 21)
        Me.txtPageTo.TabIndex = 130
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(174, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'optPageRange
        '
        Me.optPageRange.Location = New System.Drawing.Point(300, 20)
        Me.optPageRange.Name = "optPageRange"
        Me.optPageRange.Size = New System.Drawing.Size(170, 20)
        Me.optPageRange.TabIndex = 132
        Me.optPageRange.Text = "Page Range"
        '
        'optAllPages
        '
        Me.optAllPages.Location = New System.Drawing.Point(8, 47)
        Me.optAllPages.Name = "optAllPages"
        Me.optAllPages.Size = New System.Drawing.Size(170, 20)
        Me.optAllPages.TabIndex = 133
        Me.optAllPages.Text = "All Pages"
        '
        'txtPageFrom
        '
        Me.txtPageFrom.Location = New System.Drawing.Point(184, 47)
        Me.txtPageFrom.Name = "txtPageFrom"
        Me.txtPageFrom.Size = New System.Drawing.Size(160, 21)
        Me.txtPageFrom.TabIndex = 134
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(350, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'chkUseAutoSetting
        '
        Me.chkUseAutoSetting.Location = New System.Drawing.Point(8, 74)
        Me.chkUseAutoSetting.Name = "chkUseAutoSetting"
        Me.chkUseAutoSetting.Size = New System.Drawing.Size(170, 20)
        Me.chkUseAutoSetting.TabIndex = 136
        Me.chkUseAutoSetting.Text = "Use Auto Setting"
        '
        'pnlPrintSetting
        '
        Me.pnlPrintSetting.Controls.Add(Me.GroupBox2)
        Me.pnlPrintSetting.Controls.Add(Me.Label2)
        Me.pnlPrintSetting.Controls.Add(Me.btnPrintCancel)
        Me.pnlPrintSetting.Controls.Add(Me.GroupBox1)
        Me.pnlPrintSetting.Controls.Add(Me.grpCustomSetting)
        Me.pnlPrintSetting.Controls.Add(Me.GroupBox3)
        Me.pnlPrintSetting.Location = New System.Drawing.Point(8, 68)
        Me.pnlPrintSetting.Name = "pnlPrintSetting"
        Me.pnlPrintSetting.Visible = False
        Me.pnlPrintSetting.Size = New System.Drawing.Size(576, 395)
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Location = New System.Drawing.Point(8, 27)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(120, 20)
        Me.lblDeductorName.Text = "Deductor Name"
        '
        'btnFillColor
        '
        Me.btnFillColor.Location = New System.Drawing.Point(8, 8)
        Me.btnFillColor.Name = "btnFillColor"
        Me.btnFillColor.Size = New System.Drawing.Size(110, 27)
        Me.btnFillColor.TabIndex = 139
        Me.btnFillColor.Text = "Fill Color"
        '
        'btnCellColor
        '
        Me.btnCellColor.Location = New System.Drawing.Point(8, 8)
        Me.btnCellColor.Name = "btnCellColor"
        Me.btnCellColor.Size = New System.Drawing.Size(110, 27)
        Me.btnCellColor.TabIndex = 140
        Me.btnCellColor.Text = "Cell Color"
        '
        'lblBranch
        '
        Me.lblBranch.Location = New System.Drawing.Point(20, 5)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(120, 20)
        Me.lblBranch.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.Location = New System.Drawing.Point(140, 3)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(160, 21)
        Me.cboBranch.TabIndex = 142
        '
        'chkEmployeeJoinedRange
        '
        Me.chkEmployeeJoinedRange.Location = New System.Drawing.Point(20, 3)
        Me.chkEmployeeJoinedRange.Name = "chkEmployeeJoinedRange"
        Me.chkEmployeeJoinedRange.Size = New System.Drawing.Size(170, 20)
        Me.chkEmployeeJoinedRange.TabIndex = 143
        Me.chkEmployeeJoinedRange.Text = "Employee Joined Range"
        '
        'mskFromDate
        '
        Me.mskFromDate.Location = New System.Drawing.Point(196, 3)
        Me.mskFromDate.Name = "mskFromDate"
        Me.mskFromDate.Size = New System.Drawing.Size(100, 21)
        Me.mskFromDate.TabIndex = 144
        '
        'mskToDate
        '
        Me.mskToDate.Location = New System.Drawing.Point(302, 3)
        Me.mskToDate.Name = "mskToDate"
        Me.mskToDate.Size = New System.Drawing.Size(100, 21)
        Me.mskToDate.TabIndex = 145
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(408, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(0, 222)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1004, 40)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployeeWiseYToDSalarySummaryToolStripMenuItem1, Me.YearlySalarySummaryToolStripMenuItem1, Me.MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem, Me.MonthlySalaryControlStatementToolStripMenuItem1, Me.SalaryProjectionReportToolStripMenuItem1, Me.FlexiblePlanDetailsToolStripMenuItem1, Me.ForSelectedMonthOfFYToolStripMenuItem1, Me.ForSelectedEmployeeToolStripMenuItem1, Me.PaymentDetailsToolStripMenuItem1, Me.SalaryIncrementDetailsToolStripMenuItem2, Me.EmployeeWiseSalaryIncrementDetailsToolStripMenuItem, Me.RegisterOfPaymentOfWagesToolStripMenuItem1, Me.FormNoXToolStripMenuItem1, Me.FormNoIVToolStripMenuItem1, Me.AttendanceRegisterToolStripMenuItem1, Me.MonthlyReportOfSelectedEmployeeToolStripMenuItem1, Me.MonthlyReportOfAllEmployeesToolStripMenuItem1, Me.EarlyLateCountReportToolStripMenuItem1, Me.EmployeeWiseAdvanceSummaryReportToolStripMenuItem1, Me.EmployeeWiseLoanSummaryReportToolStripMenuItem1, Me.EmployeeInvestmentDeclarationReportToolStripMenuItem1, Me.EmployeeServiceBookToolStripMenuItem1, Me.ShiftDetailsOfEmployeeToolStripMenuItem1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.DeducteeReportToolStripMenuItem, Me.GroupWiseToolStripMenuItem3, Me.CityWiseToolStripMenuItem4, Me.WorkStatusWiseToolStripMenuItem1, Me.TransactionDetailsToolStripMenuItem2, Me.FYWiseToolStripMenuItem2, Me.DeducteeWiseForAnyPeriodToolStripMenuItem, Me.ChallanReportToolStripMenuItem3, Me.ChallanSummaryReportToolStripMenuItem3, Me.PurchaserDetailsToolStripMenuItem, Me.GroupWiseToolStripMenuItem4, Me.ToolStripDropDownButton5, Me.ResidentialAreaWiseToolStripMenuItem, Me.EmployeeWiseYearlySalarySummaryToolStripMenuItem, Me.ChallanReportToolStripMenuItem, Me.ChallanSummaryReportToolStripMenuItem, Me.EmployeeWiseTDSReportToolStripMenuItem, Me.CustomizeReportGroupingToolStripMenuItem, Me.ToolStripDropDownButton1, Me.EmployeeReportToolStripMenuItem, Me.BranchWiseToolStripMenuItem1, Me.DepartmentWiseToolStripMenuItem1, Me.DesignationWiseToolStripMenuItem1, Me.ClassLevelWiseToolStripMenuItem1, Me.CityWiseToolStripMenuItem3, Me.StateWiseToolStripMenuItem1, Me.QualificationWiseToolStripMenuItem1, Me.WithTheirCurrentPayScaleToolStripMenuItem1, Me.OrganisationWiseToolStripMenuItem1, Me.StaffPositionWithTotalPayToolStripMenuItem1, Me.StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem, Me.StaffPositionLevelClassWithTotalPayToolStripMenuItem, Me.TransferDetailsToolStripMenuItem, Me.BranchTransferReportToolStripMenuItem1, Me.DepartmentTransferReportToolStripMenuItem1, Me.DesignationTransferReportToolStripMenuItem1, Me.ClassLevelTransferReportToolStripMenuItem1, Me.JoinedLeftDetailsToolStripMenuItem, Me.EmployeesJoinedFromOtherEmployerToolStripMenuItem1, Me.EmployeesJoinedBetweenThePeriodToolStripMenuItem1, Me.EmployeesLeftBetweenThePeriodToolStripMenuItem1, Me.PFESICReportToolStripMenuItem, Me.EmployeePFReportToolStripMenuItem, Me.PFSummaryReportToolStripMenuItem1, Me.EmployeeESICReportToolStripMenuItem1, Me.ESICSummaryReportToolStripMenuItem1, Me.MonthlyPFPTDeductionDetailsToolStripMenuItem1, Me.PFBalanceReportOfAnEmployeeToolStripMenuItem2, Me.LeaveDetailsToolStripMenuItem1, Me.EmployeeWiseLeaveSummaryReportToolStripMenuItem1, Me.MonthlyLeaveReportForAllEmployeeToolStripMenuItem1, Me.YearlyLeaveSummaryReportToolStripMenuItem1, Me.SalaryIncrementDetailsToolStripMenuItem1, Me.CityWiseToolStripMenuItem5, Me.WorkStatusWiseToolStripMenuItem2, Me.TransactionDetailsToolStripMenuItem3, Me.FYWiseToolStripMenuItem3, Me.PurchaserWiseForAnyPeriodToolStripMenuItem1, Me.ChallanReportToolStripMenuItem4, Me.ChallanSummaryReportToolStripMenuItem4, Me.ToolStripDropDownButton4, Me.ClientReportToolStripMenuItem1, Me.GroupWiseToolStripMenuItem5, Me.WardWiseToolStripMenuItem1, Me.ReturnFiledToolStripMenuItem1, Me.ReturnNotFiledToolStripMenuItem1})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Text = "Tool Strip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'EmployeeReportToolStripMenuItem
        '
        Me.EmployeeReportToolStripMenuItem.Name = "EmployeeReportToolStripMenuItem"
        Me.EmployeeReportToolStripMenuItem.Text = "Employee Report"
        '
        'BranchWiseToolStripMenuItem1
        '
        Me.BranchWiseToolStripMenuItem1.Name = "BranchWiseToolStripMenuItem1"
        Me.BranchWiseToolStripMenuItem1.Text = "Branch Wise"
        '
        'DepartmentWiseToolStripMenuItem1
        '
        Me.DepartmentWiseToolStripMenuItem1.Name = "DepartmentWiseToolStripMenuItem1"
        Me.DepartmentWiseToolStripMenuItem1.Text = "Department Wise"
        '
        'DesignationWiseToolStripMenuItem1
        '
        Me.DesignationWiseToolStripMenuItem1.Name = "DesignationWiseToolStripMenuItem1"
        Me.DesignationWiseToolStripMenuItem1.Text = "Designation Wise"
        '
        'ClassLevelWiseToolStripMenuItem1
        '
        Me.ClassLevelWiseToolStripMenuItem1.Name = "ClassLevelWiseToolStripMenuItem1"
        Me.ClassLevelWiseToolStripMenuItem1.Text = "Class Level Wise"
        '
        'CityWiseToolStripMenuItem3
        '
        Me.CityWiseToolStripMenuItem3.Name = "CityWiseToolStripMenuItem3"
        Me.CityWiseToolStripMenuItem3.Text = "City Wise"
        '
        'StateWiseToolStripMenuItem1
        '
        Me.StateWiseToolStripMenuItem1.Name = "StateWiseToolStripMenuItem1"
        Me.StateWiseToolStripMenuItem1.Text = "State Wise"
        '
        'QualificationWiseToolStripMenuItem1
        '
        Me.QualificationWiseToolStripMenuItem1.Name = "QualificationWiseToolStripMenuItem1"
        Me.QualificationWiseToolStripMenuItem1.Text = "Qualification Wise"
        '
        'WithTheirCurrentPayScaleToolStripMenuItem1
        '
        Me.WithTheirCurrentPayScaleToolStripMenuItem1.Name = "WithTheirCurrentPayScaleToolStripMenuItem1"
        Me.WithTheirCurrentPayScaleToolStripMenuItem1.Text = "With Their Current Pay Scale"
        '
        'OrganisationWiseToolStripMenuItem1
        '
        Me.OrganisationWiseToolStripMenuItem1.Name = "OrganisationWiseToolStripMenuItem1"
        Me.OrganisationWiseToolStripMenuItem1.Text = "Organisation Wise"
        '
        'StaffPositionWithTotalPayToolStripMenuItem1
        '
        Me.StaffPositionWithTotalPayToolStripMenuItem1.Name = "StaffPositionWithTotalPayToolStripMenuItem1"
        Me.StaffPositionWithTotalPayToolStripMenuItem1.Text = "Staff Position With Total Pay"
        '
        'StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem
        '
        Me.StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Name = "StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem"
        Me.StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Text = "Staff Position Class Dept Wise With Total Pay"
        '
        'StaffPositionLevelClassWithTotalPayToolStripMenuItem
        '
        Me.StaffPositionLevelClassWithTotalPayToolStripMenuItem.Name = "StaffPositionLevelClassWithTotalPayToolStripMenuItem"
        Me.StaffPositionLevelClassWithTotalPayToolStripMenuItem.Text = "Staff Position Level Class With Total Pay"
        '
        'TransferDetailsToolStripMenuItem
        '
        Me.TransferDetailsToolStripMenuItem.Name = "TransferDetailsToolStripMenuItem"
        Me.TransferDetailsToolStripMenuItem.Text = "Transfer Details"
        '
        'BranchTransferReportToolStripMenuItem1
        '
        Me.BranchTransferReportToolStripMenuItem1.Name = "BranchTransferReportToolStripMenuItem1"
        Me.BranchTransferReportToolStripMenuItem1.Text = "Branch Transfer Report"
        '
        'DepartmentTransferReportToolStripMenuItem1
        '
        Me.DepartmentTransferReportToolStripMenuItem1.Name = "DepartmentTransferReportToolStripMenuItem1"
        Me.DepartmentTransferReportToolStripMenuItem1.Text = "Department Transfer Report"
        '
        'DesignationTransferReportToolStripMenuItem1
        '
        Me.DesignationTransferReportToolStripMenuItem1.Name = "DesignationTransferReportToolStripMenuItem1"
        Me.DesignationTransferReportToolStripMenuItem1.Text = "Designation Transfer Report"
        '
        'ClassLevelTransferReportToolStripMenuItem1
        '
        Me.ClassLevelTransferReportToolStripMenuItem1.Name = "ClassLevelTransferReportToolStripMenuItem1"
        Me.ClassLevelTransferReportToolStripMenuItem1.Text = "Class Level Transfer Report"
        '
        'JoinedLeftDetailsToolStripMenuItem
        '
        Me.JoinedLeftDetailsToolStripMenuItem.Name = "JoinedLeftDetailsToolStripMenuItem"
        Me.JoinedLeftDetailsToolStripMenuItem.Text = "Joined Left Details"
        '
        'EmployeesJoinedFromOtherEmployerToolStripMenuItem1
        '
        Me.EmployeesJoinedFromOtherEmployerToolStripMenuItem1.Name = "EmployeesJoinedFromOtherEmployerToolStripMenuItem1"
        Me.EmployeesJoinedFromOtherEmployerToolStripMenuItem1.Text = "Employees Joined From Other Employer"
        '
        'EmployeesJoinedBetweenThePeriodToolStripMenuItem1
        '
        Me.EmployeesJoinedBetweenThePeriodToolStripMenuItem1.Name = "EmployeesJoinedBetweenThePeriodToolStripMenuItem1"
        Me.EmployeesJoinedBetweenThePeriodToolStripMenuItem1.Text = "Employees Joined Between The Period"
        '
        'EmployeesLeftBetweenThePeriodToolStripMenuItem1
        '
        Me.EmployeesLeftBetweenThePeriodToolStripMenuItem1.Name = "EmployeesLeftBetweenThePeriodToolStripMenuItem1"
        Me.EmployeesLeftBetweenThePeriodToolStripMenuItem1.Text = "Employees Left Between The Period"
        '
        'PFESICReportToolStripMenuItem
        '
        Me.PFESICReportToolStripMenuItem.Name = "PFESICReportToolStripMenuItem"
        Me.PFESICReportToolStripMenuItem.Text = "PFESIC Report"
        '
        'EmployeePFReportToolStripMenuItem
        '
        Me.EmployeePFReportToolStripMenuItem.Name = "EmployeePFReportToolStripMenuItem"
        Me.EmployeePFReportToolStripMenuItem.Text = "Employee PF Report"
        '
        'PFSummaryReportToolStripMenuItem1
        '
        Me.PFSummaryReportToolStripMenuItem1.Name = "PFSummaryReportToolStripMenuItem1"
        Me.PFSummaryReportToolStripMenuItem1.Text = "PF Summary Report"
        '
        'EmployeeESICReportToolStripMenuItem1
        '
        Me.EmployeeESICReportToolStripMenuItem1.Name = "EmployeeESICReportToolStripMenuItem1"
        Me.EmployeeESICReportToolStripMenuItem1.Text = "Employee ESIC Report"
        '
        'ESICSummaryReportToolStripMenuItem1
        '
        Me.ESICSummaryReportToolStripMenuItem1.Name = "ESICSummaryReportToolStripMenuItem1"
        Me.ESICSummaryReportToolStripMenuItem1.Text = "ESIC Summary Report"
        '
        'MonthlyPFPTDeductionDetailsToolStripMenuItem1
        '
        Me.MonthlyPFPTDeductionDetailsToolStripMenuItem1.Name = "MonthlyPFPTDeductionDetailsToolStripMenuItem1"
        Me.MonthlyPFPTDeductionDetailsToolStripMenuItem1.Text = "Monthly PFPT Deduction Details"
        '
        'PFBalanceReportOfAnEmployeeToolStripMenuItem2
        '
        Me.PFBalanceReportOfAnEmployeeToolStripMenuItem2.Name = "PFBalanceReportOfAnEmployeeToolStripMenuItem2"
        Me.PFBalanceReportOfAnEmployeeToolStripMenuItem2.Text = "PF Balance Report Of An Employee"
        '
        'LeaveDetailsToolStripMenuItem1
        '
        Me.LeaveDetailsToolStripMenuItem1.Name = "LeaveDetailsToolStripMenuItem1"
        Me.LeaveDetailsToolStripMenuItem1.Text = "Leave Details"
        '
        'EmployeeWiseLeaveSummaryReportToolStripMenuItem1
        '
        Me.EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Name = "EmployeeWiseLeaveSummaryReportToolStripMenuItem1"
        Me.EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Text = "Employee Wise Leave Summary Report"
        '
        'MonthlyLeaveReportForAllEmployeeToolStripMenuItem1
        '
        Me.MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Name = "MonthlyLeaveReportForAllEmployeeToolStripMenuItem1"
        Me.MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Text = "Monthly Leave Report For All Employee"
        '
        'YearlyLeaveSummaryReportToolStripMenuItem1
        '
        Me.YearlyLeaveSummaryReportToolStripMenuItem1.Name = "YearlyLeaveSummaryReportToolStripMenuItem1"
        Me.YearlyLeaveSummaryReportToolStripMenuItem1.Text = "Yearly Leave Summary Report"
        '
        'SalaryIncrementDetailsToolStripMenuItem1
        '
        Me.SalaryIncrementDetailsToolStripMenuItem1.Name = "SalaryIncrementDetailsToolStripMenuItem1"
        Me.SalaryIncrementDetailsToolStripMenuItem1.Text = "Salary Increment Details"
        '
        'CityWiseToolStripMenuItem5
        '
        Me.CityWiseToolStripMenuItem5.Name = "CityWiseToolStripMenuItem5"
        Me.CityWiseToolStripMenuItem5.Text = "City Wise"
        '
        'WorkStatusWiseToolStripMenuItem2
        '
        Me.WorkStatusWiseToolStripMenuItem2.Name = "WorkStatusWiseToolStripMenuItem2"
        Me.WorkStatusWiseToolStripMenuItem2.Text = "Work Status Wise"
        '
        'TransactionDetailsToolStripMenuItem3
        '
        Me.TransactionDetailsToolStripMenuItem3.Name = "TransactionDetailsToolStripMenuItem3"
        Me.TransactionDetailsToolStripMenuItem3.Text = "Transaction Details"
        '
        'FYWiseToolStripMenuItem3
        '
        Me.FYWiseToolStripMenuItem3.Name = "FYWiseToolStripMenuItem3"
        Me.FYWiseToolStripMenuItem3.Text = "FY Wise"
        '
        'PurchaserWiseForAnyPeriodToolStripMenuItem1
        '
        Me.PurchaserWiseForAnyPeriodToolStripMenuItem1.Name = "PurchaserWiseForAnyPeriodToolStripMenuItem1"
        Me.PurchaserWiseForAnyPeriodToolStripMenuItem1.Text = "Purchaser Wise For Any Period"
        '
        'ChallanReportToolStripMenuItem4
        '
        Me.ChallanReportToolStripMenuItem4.Name = "ChallanReportToolStripMenuItem4"
        Me.ChallanReportToolStripMenuItem4.Text = "Challan Report"
        '
        'ChallanSummaryReportToolStripMenuItem4
        '
        Me.ChallanSummaryReportToolStripMenuItem4.Name = "ChallanSummaryReportToolStripMenuItem4"
        Me.ChallanSummaryReportToolStripMenuItem4.Text = "Challan Summary Report"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        '
        'ClientReportToolStripMenuItem1
        '
        Me.ClientReportToolStripMenuItem1.Name = "ClientReportToolStripMenuItem1"
        Me.ClientReportToolStripMenuItem1.Text = "Client Report"
        '
        'GroupWiseToolStripMenuItem5
        '
        Me.GroupWiseToolStripMenuItem5.Name = "GroupWiseToolStripMenuItem5"
        Me.GroupWiseToolStripMenuItem5.Text = "Group Wise"
        '
        'WardWiseToolStripMenuItem1
        '
        Me.WardWiseToolStripMenuItem1.Name = "WardWiseToolStripMenuItem1"
        Me.WardWiseToolStripMenuItem1.Text = "Ward Wise"
        '
        'ReturnFiledToolStripMenuItem1
        '
        Me.ReturnFiledToolStripMenuItem1.Name = "ReturnFiledToolStripMenuItem1"
        Me.ReturnFiledToolStripMenuItem1.Text = "Return Filed"
        '
        'ReturnNotFiledToolStripMenuItem1
        '
        Me.ReturnNotFiledToolStripMenuItem1.Name = "ReturnNotFiledToolStripMenuItem1"
        Me.ReturnNotFiledToolStripMenuItem1.Text = "Return Not Filed"
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(120, 20)
        Me.lblHeading.Text = "Heading"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.btnSaveSettings)
        Me.pnlHeader.Controls.Add(Me.butPrintSetting)
        Me.pnlHeader.Controls.Add(Me.btnCustomize)
        Me.pnlHeader.Controls.Add(Me.btnFormat)
        Me.pnlHeader.Controls.Add(Me.btnExport1)
        Me.pnlHeader.Controls.Add(Me.btnPrint)
        Me.pnlHeader.Location = New System.Drawing.Point(8, 262)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Visible = False
        Me.pnlHeader.Size = New System.Drawing.Size(484, 76)
        '
        'lblEmployee_Deductee
        '
        Me.lblEmployee_Deductee.Location = New System.Drawing.Point(20, 5)
        Me.lblEmployee_Deductee.Name = "lblEmployee_Deductee"
        Me.lblEmployee_Deductee.Size = New System.Drawing.Size(120, 20)
        Me.lblEmployee_Deductee.Text = "Employee Deductee"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(134, 8)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(110, 27)
        Me.btnSaveSettings.TabIndex = 200
        Me.btnSaveSettings.Text = "Save Settings"
        '
        'butPrintSetting
        '
        Me.butPrintSetting.Location = New System.Drawing.Point(250, 8)
        Me.butPrintSetting.Name = "butPrintSetting"
        Me.butPrintSetting.Size = New System.Drawing.Size(110, 27)
        Me.butPrintSetting.TabIndex = 201
        Me.butPrintSetting.Text = "Print Setting"
        '
        'btnCustomize
        '
        Me.btnCustomize.Location = New System.Drawing.Point(366, 8)
        Me.btnCustomize.Name = "btnCustomize"
        Me.btnCustomize.Size = New System.Drawing.Size(110, 27)
        Me.btnCustomize.TabIndex = 202
        Me.btnCustomize.Text = "Customize"
        '
        'btnFormat
        '
        Me.btnFormat.Location = New System.Drawing.Point(8, 41)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(110, 27)
        Me.btnFormat.TabIndex = 203
        Me.btnFormat.Text = "Format"
        '
        'btnExport1
        '
        Me.btnExport1.Location = New System.Drawing.Point(124, 41)
        Me.btnExport1.Name = "btnExport1"
        Me.btnExport1.Size = New System.Drawing.Size(110, 27)
        Me.btnExport1.TabIndex = 204
        Me.btnExport1.Text = "Export1"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(240, 41)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(110, 27)
        Me.btnPrint.TabIndex = 205
        Me.btnPrint.Text = "Print"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkIncludeLeftEmployee)
        Me.Panel2.Controls.Add(Me.sprReport)
        Me.Panel2.Location = New System.Drawing.Point(8, 344)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(988, 196)
        '
        'chkIncludeLeftEmployee
        '
        Me.chkIncludeLeftEmployee.Location = New System.Drawing.Point(8, 8)
        Me.chkIncludeLeftEmployee.Name = "chkIncludeLeftEmployee"
        Me.chkIncludeLeftEmployee.Size = New System.Drawing.Size(170, 20)
        Me.chkIncludeLeftEmployee.TabIndex = 207
        Me.chkIncludeLeftEmployee.Text = "Include Left Employee"
        '
        'sprReport
        '
        Me.sprReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReport_Sheet1})
        Me.sprReport.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprReport.Location = New System.Drawing.Point(8, 34)
        Me.sprReport.Name = "sprReport"
        Me.sprReport.Size = New System.Drawing.Size(972, 154)
        Me.sprReport.TabIndex = 208
        '
        'sprReport_Sheet1
        '
        Me.sprReport_Sheet1.Reset()
        Me.sprReport_Sheet1.SheetName = "Sheet1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowHiddenColumnToolStripMenuItem, Me.CustomizeReportStructureToolStripMenuItem, Me.RefreshReportToolStripMenuItem, Me.PreviewSheetToolStripMenuItem, Me.EMailEalryLateReportToAllEmployeesToolStripMenuItem, Me.FormatCellsToolStripMenuItem, Me.ShowAmountWithoutDecimalDigitToolStripMenuItem, Me.MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1, Me.MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1, Me.SummaryToolStripMenuItem, Me.BonusPaymentSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'HideColumnToolStripMenuItem
        '
        Me.HideColumnToolStripMenuItem.Name = "HideColumnToolStripMenuItem"
        Me.HideColumnToolStripMenuItem.Text = "Hide Column"
        '
        'ShowHiddenColumnToolStripMenuItem
        '
        Me.ShowHiddenColumnToolStripMenuItem.Name = "ShowHiddenColumnToolStripMenuItem"
        Me.ShowHiddenColumnToolStripMenuItem.Text = "Show Hidden Column"
        '
        'CustomizeReportStructureToolStripMenuItem
        '
        Me.CustomizeReportStructureToolStripMenuItem.Name = "CustomizeReportStructureToolStripMenuItem"
        Me.CustomizeReportStructureToolStripMenuItem.Text = "Customize Report Structure"
        '
        'RefreshReportToolStripMenuItem
        '
        Me.RefreshReportToolStripMenuItem.Name = "RefreshReportToolStripMenuItem"
        Me.RefreshReportToolStripMenuItem.Text = "Refresh Report"
        '
        'PreviewSheetToolStripMenuItem
        '
        Me.PreviewSheetToolStripMenuItem.Name = "PreviewSheetToolStripMenuItem"
        Me.PreviewSheetToolStripMenuItem.Text = "Preview Sheet"
        '
        'EMailEalryLateReportToAllEmployeesToolStripMenuItem
        '
        Me.EMailEalryLateReportToAllEmployeesToolStripMenuItem.Name = "EMailEalryLateReportToAllEmployeesToolStripMenuItem"
        Me.EMailEalryLateReportToAllEmployeesToolStripMenuItem.Text = "E Mail Ealry Late Report To All Employees"
        '
        'FormatCellsToolStripMenuItem
        '
        Me.FormatCellsToolStripMenuItem.Name = "FormatCellsToolStripMenuItem"
        Me.FormatCellsToolStripMenuItem.Text = "Format Cells"
        '
        'ShowAmountWithoutDecimalDigitToolStripMenuItem
        '
        Me.ShowAmountWithoutDecimalDigitToolStripMenuItem.Name = "ShowAmountWithoutDecimalDigitToolStripMenuItem"
        Me.ShowAmountWithoutDecimalDigitToolStripMenuItem.Text = "Show Amount Without Decimal Digit"
        '
        'ToolTip1
        '
        '
        'pnlCustomize
        '
        Me.pnlCustomize.Controls.Add(Me.sprColumnList)
        Me.pnlCustomize.Controls.Add(Me.lblCustomizeReportText)
        Me.pnlCustomize.Controls.Add(Me.Label19)
        Me.pnlCustomize.Controls.Add(Me.cboReportFont)
        Me.pnlCustomize.Controls.Add(Me.Label10)
        Me.pnlCustomize.Controls.Add(Me.txtRowHeight)
        Me.pnlCustomize.Controls.Add(Me.btbApplyReportSettings)
        Me.pnlCustomize.Controls.Add(Me.btnExitReportSettings)
        Me.pnlCustomize.Location = New System.Drawing.Point(8, 68)
        Me.pnlCustomize.Name = "pnlCustomize"
        Me.pnlCustomize.Visible = False
        Me.pnlCustomize.Size = New System.Drawing.Size(576, 299)
        '
        'sprColumnList
        '
        Me.sprColumnList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprColumnList_Sheet1})
        Me.sprColumnList.Location = New System.Drawing.Point(3, 8)
        Me.sprColumnList.Name = "sprColumnList"
        Me.sprColumnList.Size = New System.Drawing.Size(560, 170)
        Me.sprColumnList.TabIndex = 221
        '
        'sprColumnList_Sheet1
        '
        Me.sprColumnList_Sheet1.Reset()
        Me.sprColumnList_Sheet1.SheetName = "Sheet1"
        '
        'lblCustomizeReportText
        '
        Me.lblCustomizeReportText.Location = New System.Drawing.Point(0, 184)
        Me.lblCustomizeReportText.Name = "lblCustomizeReportText"
        Me.lblCustomizeReportText.Size = New System.Drawing.Size(120, 20)
        Me.lblCustomizeReportText.Text = "Customize Report Text"
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(590, 1147)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(108, 48)
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(704, 1147)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(108, 48)
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(818, 1147)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(108, 48)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnClose)
        Me.Panel6.Location = New System.Drawing.Point(8, 1365)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(126, 48)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(8, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 27)
        Me.btnClose.TabIndex = 228
        Me.btnClose.Text = "Close"
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(140, 1365)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(108, 48)
        '
        'MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1
        '
        Me.MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1.Name = "MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1"
        Me.MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1.Text = "Monthly Payment Details Of Current FY"
        '
        'MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1
        '
        Me.MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Name = "MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1"
        Me.MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Text = "Monthly Payment Details Department Gross"
        '
        'SummaryToolStripMenuItem
        '
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Text = "Summary"
        '
        'pnlLeftJoin
        '
        Me.pnlLeftJoin.Controls.Add(Me.chkEmployeeJoinedRange)
        Me.pnlLeftJoin.Controls.Add(Me.mskFromDate)
        Me.pnlLeftJoin.Controls.Add(Me.mskToDate)
        Me.pnlLeftJoin.Controls.Add(Me.Label6)
        Me.pnlLeftJoin.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeftJoin.Name = "pnlLeftJoin"
        Me.pnlLeftJoin.Size = New System.Drawing.Size(530, 30)
        '
        'cboOrganizationName
        '
        Me.cboOrganizationName.Location = New System.Drawing.Point(8, 46)
        Me.cboOrganizationName.Name = "cboOrganizationName"
        Me.cboOrganizationName.Size = New System.Drawing.Size(160, 21)
        Me.cboOrganizationName.TabIndex = 234
        '
        'BonusPaymentSheetToolStripMenuItem
        '
        Me.BonusPaymentSheetToolStripMenuItem.Name = "BonusPaymentSheetToolStripMenuItem"
        Me.BonusPaymentSheetToolStripMenuItem.Text = "Bonus Payment Sheet"
        '
        'cboPaperSize1
        '
        Me.cboPaperSize1.Location = New System.Drawing.Point(8, 101)
        Me.cboPaperSize1.Name = "cboPaperSize1"
        Me.cboPaperSize1.Size = New System.Drawing.Size(160, 21)
        Me.cboPaperSize1.TabIndex = 236
        '
        'frmMISReportNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 1421)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblDeductorName)
        Me.Controls.Add(Me.cboOrganizationName)
        Me.Controls.Add(Me.filterPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlReportGroupingCriteria)
        Me.Controls.Add(Me.pnlFormatCells)
        Me.Controls.Add(Me.pnlPrintSetting)
        Me.Controls.Add(Me.pnlCustomize)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.AutoScroll = True
        Me.Name = "frmMISReportNew"
        Me.Text = "MIS Report New"
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeftJoin.ResumeLayout(False)
        Me.pnlLeftJoin.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlCustomize.ResumeLayout(False)
        Me.pnlCustomize.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlPrintSetting.ResumeLayout(False)
        Me.pnlPrintSetting.PerformLayout()
        Me.grpCustomSetting.ResumeLayout(False)
        Me.grpCustomSetting.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlFormatCells.ResumeLayout(False)
        Me.pnlFormatCells.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.pnlReportGroupingCriteria.ResumeLayout(False)
        Me.pnlReportGroupingCriteria.PerformLayout()
        Me.filterPanel.ResumeLayout(False)
        Me.filterPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
