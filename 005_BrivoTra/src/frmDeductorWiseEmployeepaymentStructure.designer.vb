Partial Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeductorWiseEmployeepaymentStructure))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Me.cnxtMnuSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizePayslipforSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizePayslipsForAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultPayslipforSelectedEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultPayslipForAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToSelectedEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportPayslips = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGenerateEtransferFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRefreshFromLeaveManagment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAttRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareFullFinalSettlementStatemenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdjustLoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdjustLoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLoanInstallment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLoanAdjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHideSalarySheetColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnhideSalarySheetColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModifySalaryDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ESICTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMailStatusForSelectedEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMailStatusForAllEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.sprAttaindenceReg = New FarPoint.Win.Spread.FpSpread()
        Me.sprAttaindenceReg_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnDefinedOpeningBalance = New System.Windows.Forms.Button()
        Me.pnlOpeningBalance = New System.Windows.Forms.Panel()
        Me.lblLoadStatus = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.sprDefinedOpeningBalance = New FarPoint.Win.Spread.FpSpread()
        Me.sprDefinedOpeningBalance_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnCancelOpeningBalance = New System.Windows.Forms.Button()
        Me.btnSaveLeavesOpeningBalance = New System.Windows.Forms.Button()
        Me.grpProgressBar = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.sprpaymentSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprpaymentSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.picExpandAttDetails = New System.Windows.Forms.PictureBox()
        Me.picExpantPaymentDetails = New System.Windows.Forms.PictureBox()
        Me.lblExport = New System.Windows.Forms.Label()
        Me.lblPaymentDetailsReadOnly = New System.Windows.Forms.Label()
        Me.PaymentDetails = New System.Windows.Forms.Button()
        Me.butDeleteAllPaymentDetaills = New System.Windows.Forms.Button()
        Me.butSaveAttendanceDetails = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPeriodTo = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblPeriodFrom = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboPFStatus = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpLoanAdjustment = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.sprAdjustment = New FarPoint.Win.Spread.FpSpread()
        Me.sprAdjustment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtInstallment = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.sprLoanAdjustment = New FarPoint.Win.Spread.FpSpread()
        Me.sprLoanAdjustment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnLoanInstallmentSave = New System.Windows.Forms.Button()
        Me.cboAdjustInstallment = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grpArreares = New System.Windows.Forms.GroupBox()
        Me.pnlautoCalculateArrears = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkAllList = New System.Windows.Forms.CheckedListBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkCalculateFisedDaysArrears = New System.Windows.Forms.CheckBox()
        Me.cboArrearsPayScale = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnAutoCalculateArrears = New System.Windows.Forms.Button()
        Me.mskArrearsToFY = New System.Windows.Forms.MaskedTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboArrearsTo = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.mskArrearsReceivedFY = New System.Windows.Forms.MaskedTextBox()
        Me.cboArrearsReceivedFrom = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtArrearsReceivedForMonths = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnCloseArrears = New System.Windows.Forms.Button()
        Me.btnSaveArrears = New System.Windows.Forms.Button()
        Me.sprArrears = New FarPoint.Win.Spread.FpSpread()
        Me.sprArrears_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.btnFillFromAttendanceRegister = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnViewAllABRYEmployee = New System.Windows.Forms.Button()
        Me.btnImportAllowanceAndDeductionTemplate = New System.Windows.Forms.Button()
        Me.grpProgBarload = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ProgressBarl = New System.Windows.Forms.ProgressBar()
        Me.lblstmsg = New System.Windows.Forms.Label()
        Me.butImportAttendanceTemplate = New System.Windows.Forms.Button()
        Me.btnFillFromManualAttendanceRegister = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.lblDeductorPayName = New System.Windows.Forms.Label()
        Me.SalaryDetailToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkApplyPTChange = New System.Windows.Forms.CheckBox()
        Me.lnkPTChange = New System.Windows.Forms.LinkLabel()
        Me.txtEmpCode = New System.Windows.Forms.TextBox()
        Me.lblEmpCode = New System.Windows.Forms.Label()
        Me.grpPayslipMargin = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.chkApplyPTChange2023 = New System.Windows.Forms.CheckBox()
        Me.lnkPTChange2023 = New System.Windows.Forms.LinkLabel()
        Me.cnxtMnuSpread.SuspendLayout()
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpeningBalance.SuspendLayout()
        CType(Me.sprDefinedOpeningBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDefinedOpeningBalance_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProgressBar.SuspendLayout()
        CType(Me.sprpaymentSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprpaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picExpandAttDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExpantPaymentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.grpLoanAdjustment.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLoanAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLoanAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpArreares.SuspendLayout()
        Me.pnlautoCalculateArrears.SuspendLayout()
        CType(Me.sprArrears, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprArrears_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpProgBarload.SuspendLayout()
        Me.grpPayslipMargin.SuspendLayout()
        Me.SuspendLayout()
        '
        'cnxtMnuSpread
        '
        Me.cnxtMnuSpread.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnxtMnuSpread.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cnxtMnuSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator4, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.mnuExportPayslips, Me.mnuGenerateEtransferFile, Me.mnuPrintCheck, Me.ToolStripSeparator1, Me.mnuRefreshFromLeaveManagment, Me.mnuSaveAttRegister, Me.PrepareFullFinalSettlementStatemenToolStripMenuItem, Me.mnuAdjustLoan, Me.mnuSearchEmployee, Me.ToolStripSeparator2, Me.mnuHideSalarySheetColumn, Me.mnuUnhideSalarySheetColumn, Me.Separator1, Me.mnuDeleteRow, Me.mnuPrintSheet, Me.ToolStripMenuItem1, Me.mnuOpenCalculator, Me.mnuModifySalaryDetails, Me.ESICTemplateToolStripMenuItem, Me.DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem, Me.DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem, Me.ResetMailStatusForSelectedEmployeeToolStripMenuItem, Me.ResetMailStatusForAllEmployeeToolStripMenuItem})
        Me.cnxtMnuSpread.Name = "cnxtMnuSpread"
        Me.cnxtMnuSpread.Size = New System.Drawing.Size(501, 626)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(500, 26)
        Me.ToolStripMenuItem4.Text = "Prepare Salary sheet"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(497, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizePayslipforSelectedToolStripMenuItem, Me.CustomizePayslipsForAllEmployeesToolStripMenuItem, Me.ToolStripSeparator3, Me.DefaultPayslipforSelectedEmployeeToolStripMenuItem, Me.DefaultPayslipForAllEmployeesToolStripMenuItem})
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(500, 26)
        Me.ToolStripMenuItem2.Text = "Generate PaySlip"
        '
        'CustomizePayslipforSelectedToolStripMenuItem
        '
        Me.CustomizePayslipforSelectedToolStripMenuItem.Name = "CustomizePayslipforSelectedToolStripMenuItem"
        Me.CustomizePayslipforSelectedToolStripMenuItem.Size = New System.Drawing.Size(366, 26)
        Me.CustomizePayslipforSelectedToolStripMenuItem.Text = "Customize Payslip (for selected Employee)"
        '
        'CustomizePayslipsForAllEmployeesToolStripMenuItem
        '
        Me.CustomizePayslipsForAllEmployeesToolStripMenuItem.Name = "CustomizePayslipsForAllEmployeesToolStripMenuItem"
        Me.CustomizePayslipsForAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(366, 26)
        Me.CustomizePayslipsForAllEmployeesToolStripMenuItem.Text = "Customize Payslips for all Employees"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(363, 6)
        '
        'DefaultPayslipforSelectedEmployeeToolStripMenuItem
        '
        Me.DefaultPayslipforSelectedEmployeeToolStripMenuItem.Name = "DefaultPayslipforSelectedEmployeeToolStripMenuItem"
        Me.DefaultPayslipforSelectedEmployeeToolStripMenuItem.Size = New System.Drawing.Size(366, 26)
        Me.DefaultPayslipforSelectedEmployeeToolStripMenuItem.Text = "Default Payslip (for selected Employee)"
        '
        'DefaultPayslipForAllEmployeesToolStripMenuItem
        '
        Me.DefaultPayslipForAllEmployeesToolStripMenuItem.Name = "DefaultPayslipForAllEmployeesToolStripMenuItem"
        Me.DefaultPayslipForAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(366, 26)
        Me.DefaultPayslipForAllEmployeesToolStripMenuItem.Text = "Default Payslip for all Employees"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToSelectedEmployeeToolStripMenuItem, Me.ToAllEmployeesToolStripMenuItem})
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(500, 26)
        Me.ToolStripMenuItem3.Text = "E-mail Salary Slip"
        '
        'ToSelectedEmployeeToolStripMenuItem
        '
        Me.ToSelectedEmployeeToolStripMenuItem.Name = "ToSelectedEmployeeToolStripMenuItem"
        Me.ToSelectedEmployeeToolStripMenuItem.Size = New System.Drawing.Size(249, 26)
        Me.ToSelectedEmployeeToolStripMenuItem.Text = "To Selected Employee(s)"
        '
        'ToAllEmployeesToolStripMenuItem
        '
        Me.ToAllEmployeesToolStripMenuItem.Name = "ToAllEmployeesToolStripMenuItem"
        Me.ToAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(249, 26)
        Me.ToAllEmployeesToolStripMenuItem.Text = "To all Employees"
        '
        'mnuExportPayslips
        '
        Me.mnuExportPayslips.Image = CType(resources.GetObject("mnuExportPayslips.Image"), System.Drawing.Image)
        Me.mnuExportPayslips.Name = "mnuExportPayslips"
        Me.mnuExportPayslips.Size = New System.Drawing.Size(500, 26)
        Me.mnuExportPayslips.Text = "Export Payslips for All Employees"
        '
        'mnuGenerateEtransferFile
        '
        Me.mnuGenerateEtransferFile.Image = CType(resources.GetObject("mnuGenerateEtransferFile.Image"), System.Drawing.Image)
        Me.mnuGenerateEtransferFile.Name = "mnuGenerateEtransferFile"
        Me.mnuGenerateEtransferFile.Size = New System.Drawing.Size(500, 26)
        Me.mnuGenerateEtransferFile.Text = "Generate e-Transfer Text File"
        '
        'mnuPrintCheck
        '
        Me.mnuPrintCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuPrintCheck.Image = CType(resources.GetObject("mnuPrintCheck.Image"), System.Drawing.Image)
        Me.mnuPrintCheck.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.mnuPrintCheck.Name = "mnuPrintCheck"
        Me.mnuPrintCheck.Size = New System.Drawing.Size(500, 26)
        Me.mnuPrintCheck.Text = "Print Cheque"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(497, 6)
        '
        'mnuRefreshFromLeaveManagment
        '
        Me.mnuRefreshFromLeaveManagment.Image = CType(resources.GetObject("mnuRefreshFromLeaveManagment.Image"), System.Drawing.Image)
        Me.mnuRefreshFromLeaveManagment.Name = "mnuRefreshFromLeaveManagment"
        Me.mnuRefreshFromLeaveManagment.Size = New System.Drawing.Size(500, 26)
        Me.mnuRefreshFromLeaveManagment.Text = "Refresh Leaves Details from Leave Management"
        '
        'mnuSaveAttRegister
        '
        Me.mnuSaveAttRegister.Image = CType(resources.GetObject("mnuSaveAttRegister.Image"), System.Drawing.Image)
        Me.mnuSaveAttRegister.Name = "mnuSaveAttRegister"
        Me.mnuSaveAttRegister.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSaveAttRegister.Size = New System.Drawing.Size(500, 26)
        Me.mnuSaveAttRegister.Text = "Save Attendance Register"
        '
        'PrepareFullFinalSettlementStatemenToolStripMenuItem
        '
        Me.PrepareFullFinalSettlementStatemenToolStripMenuItem.Image = CType(resources.GetObject("PrepareFullFinalSettlementStatemenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrepareFullFinalSettlementStatemenToolStripMenuItem.Name = "PrepareFullFinalSettlementStatemenToolStripMenuItem"
        Me.PrepareFullFinalSettlementStatemenToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.PrepareFullFinalSettlementStatemenToolStripMenuItem.Text = "Full and Final Settlement Statement"
        '
        'mnuAdjustLoan
        '
        Me.mnuAdjustLoan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdjustLoan, Me.DeleteLoanInstallment, Me.ShowLoanAdjustment})
        Me.mnuAdjustLoan.Name = "mnuAdjustLoan"
        Me.mnuAdjustLoan.Size = New System.Drawing.Size(500, 26)
        Me.mnuAdjustLoan.Text = "Adjust Loan Installment"
        Me.mnuAdjustLoan.Visible = False
        '
        'AdjustLoan
        '
        Me.AdjustLoan.Name = "AdjustLoan"
        Me.AdjustLoan.Size = New System.Drawing.Size(497, 26)
        Me.AdjustLoan.Text = "Adjust Installment for this month"
        '
        'DeleteLoanInstallment
        '
        Me.DeleteLoanInstallment.Name = "DeleteLoanInstallment"
        Me.DeleteLoanInstallment.Size = New System.Drawing.Size(497, 26)
        Me.DeleteLoanInstallment.Text = "Delete previously adjusted loan installments in this month, if any"
        '
        'ShowLoanAdjustment
        '
        Me.ShowLoanAdjustment.Name = "ShowLoanAdjustment"
        Me.ShowLoanAdjustment.Size = New System.Drawing.Size(497, 26)
        Me.ShowLoanAdjustment.Text = "Show Loan Adjustment Details for selected employee"
        Me.ShowLoanAdjustment.Visible = False
        '
        'mnuSearchEmployee
        '
        Me.mnuSearchEmployee.Image = CType(resources.GetObject("mnuSearchEmployee.Image"), System.Drawing.Image)
        Me.mnuSearchEmployee.Name = "mnuSearchEmployee"
        Me.mnuSearchEmployee.Size = New System.Drawing.Size(500, 26)
        Me.mnuSearchEmployee.Text = "Search Employee"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(497, 6)
        '
        'mnuHideSalarySheetColumn
        '
        Me.mnuHideSalarySheetColumn.Name = "mnuHideSalarySheetColumn"
        Me.mnuHideSalarySheetColumn.Size = New System.Drawing.Size(500, 26)
        Me.mnuHideSalarySheetColumn.Text = "Hide Salary Sheet Column (for other than admin level users)"
        '
        'mnuUnhideSalarySheetColumn
        '
        Me.mnuUnhideSalarySheetColumn.Name = "mnuUnhideSalarySheetColumn"
        Me.mnuUnhideSalarySheetColumn.Size = New System.Drawing.Size(500, 26)
        Me.mnuUnhideSalarySheetColumn.Text = "Unhide Salary Sheet Column"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(497, 6)
        '
        'mnuDeleteRow
        '
        Me.mnuDeleteRow.Image = CType(resources.GetObject("mnuDeleteRow.Image"), System.Drawing.Image)
        Me.mnuDeleteRow.Name = "mnuDeleteRow"
        Me.mnuDeleteRow.Size = New System.Drawing.Size(500, 26)
        Me.mnuDeleteRow.Text = "Delete Row"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Image = CType(resources.GetObject("mnuPrintSheet.Image"), System.Drawing.Image)
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(500, 26)
        Me.mnuPrintSheet.Text = "Print/Preview sheet"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(500, 26)
        Me.ToolStripMenuItem1.Text = "Export Sheet"
        '
        'mnuOpenCalculator
        '
        Me.mnuOpenCalculator.Image = CType(resources.GetObject("mnuOpenCalculator.Image"), System.Drawing.Image)
        Me.mnuOpenCalculator.Name = "mnuOpenCalculator"
        Me.mnuOpenCalculator.Size = New System.Drawing.Size(500, 26)
        Me.mnuOpenCalculator.Text = "Open Calculator"
        '
        'mnuModifySalaryDetails
        '
        Me.mnuModifySalaryDetails.Name = "mnuModifySalaryDetails"
        Me.mnuModifySalaryDetails.Size = New System.Drawing.Size(500, 26)
        Me.mnuModifySalaryDetails.Text = "Modify Salary Details"
        '
        'ESICTemplateToolStripMenuItem
        '
        Me.ESICTemplateToolStripMenuItem.Name = "ESICTemplateToolStripMenuItem"
        Me.ESICTemplateToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.ESICTemplateToolStripMenuItem.Text = "ESIC Template"
        '
        'DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem
        '
        Me.DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Name = "DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem"
        Me.DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Text = "Download Excel Template for Attendance and Paid Leave"
        '
        'DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem
        '
        Me.DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Name = "DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem"
        Me.DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Text = "Download Excel Template for Variable Allowance and Deduction"
        '
        'ResetMailStatusForSelectedEmployeeToolStripMenuItem
        '
        Me.ResetMailStatusForSelectedEmployeeToolStripMenuItem.Name = "ResetMailStatusForSelectedEmployeeToolStripMenuItem"
        Me.ResetMailStatusForSelectedEmployeeToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.ResetMailStatusForSelectedEmployeeToolStripMenuItem.Text = "Reset Mail Status for Selected Employee"
        '
        'ResetMailStatusForAllEmployeeToolStripMenuItem
        '
        Me.ResetMailStatusForAllEmployeeToolStripMenuItem.Name = "ResetMailStatusForAllEmployeeToolStripMenuItem"
        Me.ResetMailStatusForAllEmployeeToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.ResetMailStatusForAllEmployeeToolStripMenuItem.Text = "Reset Mail Status for All Employee"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 18)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "F.Y."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(144, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 18)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Month"
        '
        'cmdBack
        '
        Me.cmdBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdBack.Location = New System.Drawing.Point(820, 885)
        Me.cmdBack.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(128, 27)
        Me.cmdBack.TabIndex = 69
        Me.cmdBack.Text = "&Back"
        Me.cmdBack.UseVisualStyleBackColor = False
        Me.cmdBack.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose.Location = New System.Drawing.Point(1085, 885)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(128, 27)
        Me.cmdClose.TabIndex = 64
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        Me.cmdClose.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave.Location = New System.Drawing.Point(956, 885)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(128, 27)
        Me.cmdSave.TabIndex = 63
        Me.cmdSave.Text = "&OK"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Visible = False
        '
        'sprAttaindenceReg
        '
        Me.sprAttaindenceReg.About = "3.0.2004.2005"
        Me.sprAttaindenceReg.AccessibleDescription = "sprAttaindenceReg, Sheet1, Row 0, Column 0, "
        Me.sprAttaindenceReg.BackColor = System.Drawing.Color.Transparent
        Me.sprAttaindenceReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAttaindenceReg.ContextMenuStrip = Me.cnxtMnuSpread
        Me.sprAttaindenceReg.EditModeReplace = True
        Me.sprAttaindenceReg.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAttaindenceReg.Location = New System.Drawing.Point(9, 96)
        Me.sprAttaindenceReg.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAttaindenceReg.Name = "sprAttaindenceReg"
        Me.sprAttaindenceReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAttaindenceReg.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAttaindenceReg_Sheet1})
        Me.sprAttaindenceReg.Size = New System.Drawing.Size(1346, 299)
        Me.sprAttaindenceReg.TabIndex = 78
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAttaindenceReg.TextTipAppearance = TipAppearance1
        Me.SalaryDetailToolTip.SetToolTip(Me.sprAttaindenceReg, resources.GetString("sprAttaindenceReg.ToolTip"))
        '
        'sprAttaindenceReg_Sheet1
        '
        Me.sprAttaindenceReg_Sheet1.Reset()
        Me.sprAttaindenceReg_Sheet1.SheetName = "Sheet1"
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAttaindenceReg_Sheet1.ColumnCount = 51
        Me.sprAttaindenceReg_Sheet1.RowCount = 20
        Me.sprAttaindenceReg_Sheet1.RowHeader.ColumnCount = 2
        Me.sprAttaindenceReg_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Gainsboro, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee No."
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Class"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Month"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total Days for the Month"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Actual Working Days"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "No. of Shift Worked"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Unpaid Leaves"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Label = "Employee No."
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Width = 51.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Width = 159.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Label = "Class"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Width = 74.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).Label = "Month"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).Visible = False
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).Width = 66.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.White
        NumberCellType1.FixedPoint = False
        NumberCellType1.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).CellType = NumberCellType1
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).Label = "Total Days for the Month"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).Width = 97.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).CellType = NumberCellType2
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).Label = "Actual Working Days"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).Width = 98.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).Label = "No. of Shift Worked"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).Width = 82.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.FixedPoint = False
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).CellType = NumberCellType3
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).Label = "Unpaid Leaves"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).Locked = False
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).Width = 73.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(8).Width = 78.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(9).Width = 79.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(10).Width = 78.0!
        Me.sprAttaindenceReg_Sheet1.FrozenColumnCount = 2
        Me.sprAttaindenceReg_Sheet1.RowHeader.AutoTextIndex = 0
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Get(1).Width = 75.0!
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprAttaindenceReg_Sheet1.SheetCornerStyleName = "Emp ID"
        Me.sprAttaindenceReg_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAttaindenceReg.SetViewportLeftColumn(0, 0, 2)
        Me.sprAttaindenceReg.SetActiveViewport(0, 0, -1)
        '
        'btnDefinedOpeningBalance
        '
        Me.btnDefinedOpeningBalance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDefinedOpeningBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefinedOpeningBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefinedOpeningBalance.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDefinedOpeningBalance.Location = New System.Drawing.Point(1141, 41)
        Me.btnDefinedOpeningBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDefinedOpeningBalance.Name = "btnDefinedOpeningBalance"
        Me.btnDefinedOpeningBalance.Size = New System.Drawing.Size(132, 28)
        Me.btnDefinedOpeningBalance.TabIndex = 79
        Me.btnDefinedOpeningBalance.Text = "Opening Balance"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnDefinedOpeningBalance, "Leaves Opening balance of Employees if any.")
        Me.btnDefinedOpeningBalance.UseVisualStyleBackColor = True
        '
        'pnlOpeningBalance
        '
        Me.pnlOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOpeningBalance.Controls.Add(Me.lblLoadStatus)
        Me.pnlOpeningBalance.Controls.Add(Me.Label8)
        Me.pnlOpeningBalance.Controls.Add(Me.sprDefinedOpeningBalance)
        Me.pnlOpeningBalance.Controls.Add(Me.btnCancelOpeningBalance)
        Me.pnlOpeningBalance.Controls.Add(Me.btnSaveLeavesOpeningBalance)
        Me.pnlOpeningBalance.Location = New System.Drawing.Point(0, 10)
        Me.pnlOpeningBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlOpeningBalance.Name = "pnlOpeningBalance"
        Me.pnlOpeningBalance.Size = New System.Drawing.Size(1369, 776)
        Me.pnlOpeningBalance.TabIndex = 80
        '
        'lblLoadStatus
        '
        Me.lblLoadStatus.AutoSize = True
        Me.lblLoadStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblLoadStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadStatus.ForeColor = System.Drawing.Color.Red
        Me.lblLoadStatus.Location = New System.Drawing.Point(521, 69)
        Me.lblLoadStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoadStatus.Name = "lblLoadStatus"
        Me.lblLoadStatus.Size = New System.Drawing.Size(93, 18)
        Me.lblLoadStatus.TabIndex = 130
        Me.lblLoadStatus.Text = "Loading : - "
        Me.SalaryDetailToolTip.SetToolTip(Me.lblLoadStatus, "Payment Details are read only , you can not make the changes.")
        Me.lblLoadStatus.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label8.Location = New System.Drawing.Point(515, 9)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(325, 17)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Opening Balance For Carry Forward Leaves"
        '
        'sprDefinedOpeningBalance
        '
        Me.sprDefinedOpeningBalance.About = "3.0.2004.2005"
        Me.sprDefinedOpeningBalance.AccessibleDescription = "sprDefinedOpeningBalance, Sheet1, Row 0, Column 0, "
        Me.sprDefinedOpeningBalance.BackColor = System.Drawing.Color.GhostWhite
        Me.sprDefinedOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDefinedOpeningBalance.EditModeReplace = True
        Me.sprDefinedOpeningBalance.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDefinedOpeningBalance.Location = New System.Drawing.Point(71, 33)
        Me.sprDefinedOpeningBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDefinedOpeningBalance.Name = "sprDefinedOpeningBalance"
        Me.sprDefinedOpeningBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDefinedOpeningBalance.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDefinedOpeningBalance_Sheet1})
        Me.sprDefinedOpeningBalance.Size = New System.Drawing.Size(1135, 684)
        Me.sprDefinedOpeningBalance.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDefinedOpeningBalance.TextTipAppearance = TipAppearance2
        '
        'sprDefinedOpeningBalance_Sheet1
        '
        Me.sprDefinedOpeningBalance_Sheet1.Reset()
        Me.sprDefinedOpeningBalance_Sheet1.SheetName = "Sheet1"
        Me.sprDefinedOpeningBalance_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDefinedOpeningBalance_Sheet1.ColumnCount = 10
        Me.sprDefinedOpeningBalance_Sheet1.RowCount = 20
        Me.sprDefinedOpeningBalance_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee ID."
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Class"
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDefinedOpeningBalance_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(0).Locked = True
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(1).Label = "Employee ID."
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(1).Locked = True
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(1).Width = 105.0!
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(2).Locked = True
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(2).Width = 313.0!
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(3).Label = "Class"
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(3).Locked = True
        Me.sprDefinedOpeningBalance_Sheet1.Columns.Get(3).Width = 161.0!
        Me.sprDefinedOpeningBalance_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprDefinedOpeningBalance_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprDefinedOpeningBalance_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDefinedOpeningBalance_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDefinedOpeningBalance_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDefinedOpeningBalance_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprDefinedOpeningBalance_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprDefinedOpeningBalance_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDefinedOpeningBalance_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprDefinedOpeningBalance_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnCancelOpeningBalance
        '
        Me.btnCancelOpeningBalance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelOpeningBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelOpeningBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelOpeningBalance.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancelOpeningBalance.Location = New System.Drawing.Point(916, 726)
        Me.btnCancelOpeningBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelOpeningBalance.Name = "btnCancelOpeningBalance"
        Me.btnCancelOpeningBalance.Size = New System.Drawing.Size(105, 32)
        Me.btnCancelOpeningBalance.TabIndex = 71
        Me.btnCancelOpeningBalance.Text = "&Cancel"
        Me.btnCancelOpeningBalance.UseVisualStyleBackColor = True
        '
        'btnSaveLeavesOpeningBalance
        '
        Me.btnSaveLeavesOpeningBalance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveLeavesOpeningBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveLeavesOpeningBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveLeavesOpeningBalance.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveLeavesOpeningBalance.Location = New System.Drawing.Point(809, 726)
        Me.btnSaveLeavesOpeningBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveLeavesOpeningBalance.Name = "btnSaveLeavesOpeningBalance"
        Me.btnSaveLeavesOpeningBalance.Size = New System.Drawing.Size(99, 32)
        Me.btnSaveLeavesOpeningBalance.TabIndex = 70
        Me.btnSaveLeavesOpeningBalance.Text = "&OK"
        Me.btnSaveLeavesOpeningBalance.UseVisualStyleBackColor = True
        '
        'grpProgressBar
        '
        Me.grpProgressBar.BackColor = System.Drawing.Color.Transparent
        Me.grpProgressBar.Controls.Add(Me.Label35)
        Me.grpProgressBar.Controls.Add(Me.ProgressBar1)
        Me.grpProgressBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpProgressBar.Location = New System.Drawing.Point(47, 788)
        Me.grpProgressBar.Margin = New System.Windows.Forms.Padding(4)
        Me.grpProgressBar.Name = "grpProgressBar"
        Me.grpProgressBar.Padding = New System.Windows.Forms.Padding(4)
        Me.grpProgressBar.Size = New System.Drawing.Size(743, 39)
        Me.grpProgressBar.TabIndex = 141
        Me.grpProgressBar.TabStop = False
        Me.grpProgressBar.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 15)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 17)
        Me.Label35.TabIndex = 132
        Me.Label35.Text = "Please Wait..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Blue
        Me.ProgressBar1.Location = New System.Drawing.Point(103, 10)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Maximum = 0
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(632, 26)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 131
        '
        'sprpaymentSummary
        '
        Me.sprpaymentSummary.About = "3.0.2004.2005"
        Me.sprpaymentSummary.AccessibleDescription = "sprpaymentSummary, Sheet1, Row 0, Column 0, "
        Me.sprpaymentSummary.BackColor = System.Drawing.Color.Transparent
        Me.sprpaymentSummary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprpaymentSummary.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprpaymentSummary.ContextMenuStrip = Me.cnxtMnuSpread
        Me.sprpaymentSummary.Location = New System.Drawing.Point(9, 441)
        Me.sprpaymentSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.sprpaymentSummary.Name = "sprpaymentSummary"
        Me.sprpaymentSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprpaymentSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprpaymentSummary_Sheet1})
        Me.sprpaymentSummary.Size = New System.Drawing.Size(1350, 294)
        Me.sprpaymentSummary.TabIndex = 86
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprpaymentSummary.TextTipAppearance = TipAppearance3
        Me.SalaryDetailToolTip.SetToolTip(Me.sprpaymentSummary, "Payment Details (Employeewise) for selected Month")
        '
        'sprpaymentSummary_Sheet1
        '
        Me.sprpaymentSummary_Sheet1.Reset()
        Me.sprpaymentSummary_Sheet1.SheetName = "Sheet1"
        Me.sprpaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprpaymentSummary_Sheet1.ColumnCount = 20
        Me.sprpaymentSummary_Sheet1.ColumnHeader.RowCount = 3
        Me.sprpaymentSummary_Sheet1.RowCount = 10
        Me.sprpaymentSummary_Sheet1.RowHeader.ColumnCount = 2
        Me.sprpaymentSummary_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprpaymentSummary_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.Empty
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "EmpID"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Designation"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Department"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Location"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprpaymentSummary_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprpaymentSummary_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprpaymentSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprpaymentSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprpaymentSummary_Sheet1.Columns.Get(0).Visible = False
        Me.sprpaymentSummary_Sheet1.Columns.Get(1).Width = 51.0!
        Me.sprpaymentSummary_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprpaymentSummary_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        Me.sprpaymentSummary_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprpaymentSummary_Sheet1.Columns.Get(2).Width = 159.0!
        Me.sprpaymentSummary_Sheet1.Columns.Get(3).Width = 95.0!
        Me.sprpaymentSummary_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprpaymentSummary_Sheet1.Columns.Get(5).Width = 67.0!
        Me.sprpaymentSummary_Sheet1.FrozenColumnCount = 3
        Me.sprpaymentSummary_Sheet1.RowHeader.AutoTextIndex = 0
        Me.sprpaymentSummary_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprpaymentSummary_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprpaymentSummary_Sheet1.RowHeader.Columns.Get(1).Width = 74.0!
        Me.sprpaymentSummary_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprpaymentSummary_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprpaymentSummary_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprpaymentSummary_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprpaymentSummary_Sheet1.Rows.Get(7).Height = 19.0!
        Me.sprpaymentSummary_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprpaymentSummary_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprpaymentSummary_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprpaymentSummary_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprpaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprpaymentSummary.SetViewportLeftColumn(0, 0, 3)
        Me.sprpaymentSummary.SetActiveViewport(0, 0, -1)
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(43, 4)
        Me.cboFinancialYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(96, 25)
        Me.cboFinancialYear.TabIndex = 94
        Me.SalaryDetailToolTip.SetToolTip(Me.cboFinancialYear, "View the Payment details for Selected F.Y.of selected Month" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(207, 4)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(73, 25)
        Me.cboMonth.TabIndex = 95
        Me.SalaryDetailToolTip.SetToolTip(Me.cboMonth, "View the Payment Details for selected Month")
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(353, 4)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(95, 25)
        Me.cboBranch.TabIndex = 96
        Me.SalaryDetailToolTip.SetToolTip(Me.cboBranch, "View the Payment details for selected Branch")
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(899, 4)
        Me.cboClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(87, 25)
        Me.cboClass.TabIndex = 97
        Me.SalaryDetailToolTip.SetToolTip(Me.cboClass, "VIew Payment details for selected Class / Level")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(284, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 18)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Branch"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(839, 5)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 18)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Group"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.sprAttaindenceReg)
        Me.GroupBox2.Controls.Add(Me.btnDefinedOpeningBalance)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Controls.Add(Me.picExpandAttDetails)
        Me.GroupBox2.Controls.Add(Me.picExpantPaymentDetails)
        Me.GroupBox2.Controls.Add(Me.lblExport)
        Me.GroupBox2.Controls.Add(Me.lblPaymentDetailsReadOnly)
        Me.GroupBox2.Controls.Add(Me.sprpaymentSummary)
        Me.GroupBox2.Controls.Add(Me.PaymentDetails)
        Me.GroupBox2.Controls.Add(Me.butDeleteAllPaymentDetaills)
        Me.GroupBox2.Controls.Add(Me.butSaveAttendanceDetails)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblPeriodTo)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.lblPeriodFrom)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.grpLoanAdjustment)
        Me.GroupBox2.Controls.Add(Me.pnlOpeningBalance)
        Me.GroupBox2.Controls.Add(Me.grpArreares)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.BlueViolet
        Me.GroupBox2.Location = New System.Drawing.Point(0, 50)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1369, 786)
        Me.GroupBox2.TabIndex = 115
        Me.GroupBox2.TabStop = False
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button4.FlatAppearance.BorderSize = 4
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(45, 441)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(1, 75)
        Me.Button4.TabIndex = 139
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button2.FlatAppearance.BorderSize = 4
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(47, 102)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(1, 76)
        Me.Button2.TabIndex = 138
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label26.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(48, 466)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(86, 19)
        Me.Label26.TabIndex = 135
        Me.Label26.Text = "Emp.Code"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(49, 128)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 19)
        Me.Label25.TabIndex = 134
        Me.Label25.Text = "Emp.Code"
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(1272, 41)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(87, 28)
        Me.btnDelete.TabIndex = 128
        Me.btnDelete.Text = "Delete All"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnDelete, "Deletes the Attendance & Payment Details For all Employees for selected Month of " &
                "selected F.Y.")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'picExpandAttDetails
        '
        Me.picExpandAttDetails.Image = CType(resources.GetObject("picExpandAttDetails.Image"), System.Drawing.Image)
        Me.picExpandAttDetails.Location = New System.Drawing.Point(1336, 80)
        Me.picExpandAttDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.picExpandAttDetails.Name = "picExpandAttDetails"
        Me.picExpandAttDetails.Size = New System.Drawing.Size(20, 17)
        Me.picExpandAttDetails.TabIndex = 133
        Me.picExpandAttDetails.TabStop = False
        Me.picExpandAttDetails.Tag = "Expand"
        Me.SalaryDetailToolTip.SetToolTip(Me.picExpandAttDetails, "Enlarge / Compress Attendance Sheet")
        '
        'picExpantPaymentDetails
        '
        Me.picExpantPaymentDetails.Image = CType(resources.GetObject("picExpantPaymentDetails.Image"), System.Drawing.Image)
        Me.picExpantPaymentDetails.Location = New System.Drawing.Point(8, 734)
        Me.picExpantPaymentDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.picExpantPaymentDetails.Name = "picExpantPaymentDetails"
        Me.picExpantPaymentDetails.Size = New System.Drawing.Size(20, 17)
        Me.picExpantPaymentDetails.TabIndex = 132
        Me.picExpantPaymentDetails.TabStop = False
        Me.picExpantPaymentDetails.Tag = "Expand"
        Me.SalaryDetailToolTip.SetToolTip(Me.picExpantPaymentDetails, "Enlarge / Collapse Payment Details Sheet.")
        '
        'lblExport
        '
        Me.lblExport.AutoSize = True
        Me.lblExport.BackColor = System.Drawing.Color.Transparent
        Me.lblExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExport.ForeColor = System.Drawing.Color.Red
        Me.lblExport.Location = New System.Drawing.Point(305, 411)
        Me.lblExport.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExport.Name = "lblExport"
        Me.lblExport.Size = New System.Drawing.Size(197, 18)
        Me.lblExport.TabIndex = 131
        Me.lblExport.Text = "Exporting Salary Slips on"
        Me.lblExport.Visible = False
        '
        'lblPaymentDetailsReadOnly
        '
        Me.lblPaymentDetailsReadOnly.AutoSize = True
        Me.lblPaymentDetailsReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblPaymentDetailsReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentDetailsReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblPaymentDetailsReadOnly.Location = New System.Drawing.Point(155, 410)
        Me.lblPaymentDetailsReadOnly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPaymentDetailsReadOnly.Name = "lblPaymentDetailsReadOnly"
        Me.lblPaymentDetailsReadOnly.Size = New System.Drawing.Size(98, 18)
        Me.lblPaymentDetailsReadOnly.TabIndex = 130
        Me.lblPaymentDetailsReadOnly.Text = "(Read Only)"
        Me.lblPaymentDetailsReadOnly.Visible = False
        '
        'PaymentDetails
        '
        Me.PaymentDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaymentDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PaymentDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PaymentDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.PaymentDetails.Location = New System.Drawing.Point(1179, 405)
        Me.PaymentDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.PaymentDetails.Name = "PaymentDetails"
        Me.PaymentDetails.Size = New System.Drawing.Size(191, 28)
        Me.PaymentDetails.TabIndex = 127
        Me.PaymentDetails.Text = "Prepare Salary Sheet"
        Me.SalaryDetailToolTip.SetToolTip(Me.PaymentDetails, "Click here to generate Payment details for all Employees for selected Month.")
        Me.PaymentDetails.UseVisualStyleBackColor = False
        '
        'butDeleteAllPaymentDetaills
        '
        Me.butDeleteAllPaymentDetaills.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDeleteAllPaymentDetaills.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butDeleteAllPaymentDetaills.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDeleteAllPaymentDetaills.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDeleteAllPaymentDetaills.ForeColor = System.Drawing.Color.BlueViolet
        Me.butDeleteAllPaymentDetaills.Location = New System.Drawing.Point(933, 405)
        Me.butDeleteAllPaymentDetaills.Margin = New System.Windows.Forms.Padding(4)
        Me.butDeleteAllPaymentDetaills.Name = "butDeleteAllPaymentDetaills"
        Me.butDeleteAllPaymentDetaills.Size = New System.Drawing.Size(244, 28)
        Me.butDeleteAllPaymentDetaills.TabIndex = 133
        Me.butDeleteAllPaymentDetaills.Text = "Delete All Payment Details"
        Me.SalaryDetailToolTip.SetToolTip(Me.butDeleteAllPaymentDetaills, "Click here to generate Payment details for all Employees for selected Month.")
        Me.butDeleteAllPaymentDetaills.UseVisualStyleBackColor = False
        '
        'butSaveAttendanceDetails
        '
        Me.butSaveAttendanceDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveAttendanceDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSaveAttendanceDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSaveAttendanceDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.butSaveAttendanceDetails.Location = New System.Drawing.Point(1141, 11)
        Me.butSaveAttendanceDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.butSaveAttendanceDetails.Name = "butSaveAttendanceDetails"
        Me.butSaveAttendanceDetails.Size = New System.Drawing.Size(217, 26)
        Me.butSaveAttendanceDetails.TabIndex = 132
        Me.butSaveAttendanceDetails.Text = "Save Attendance Details"
        Me.SalaryDetailToolTip.SetToolTip(Me.butSaveAttendanceDetails, "Deletes the Attendance & Payment Details For all Employees for selected Month of " &
                "selected F.Y.")
        Me.butSaveAttendanceDetails.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label6.Location = New System.Drawing.Point(8, 78)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 20)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "Attendance Details "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label4.Location = New System.Drawing.Point(13, 410)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 20)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Payment Details"
        '
        'lblPeriodTo
        '
        Me.lblPeriodTo.AutoSize = True
        Me.lblPeriodTo.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPeriodTo.Location = New System.Drawing.Point(940, 11)
        Me.lblPeriodTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriodTo.Name = "lblPeriodTo"
        Me.lblPeriodTo.Size = New System.Drawing.Size(90, 18)
        Me.lblPeriodTo.TabIndex = 124
        Me.lblPeriodTo.Text = "31/03/2008"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(908, 11)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 25)
        Me.Label19.TabIndex = 123
        Me.Label19.Text = "To"
        '
        'lblPeriodFrom
        '
        Me.lblPeriodFrom.AutoSize = True
        Me.lblPeriodFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPeriodFrom.Location = New System.Drawing.Point(804, 11)
        Me.lblPeriodFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriodFrom.Name = "lblPeriodFrom"
        Me.lblPeriodFrom.Size = New System.Drawing.Size(90, 18)
        Me.lblPeriodFrom.TabIndex = 122
        Me.lblPeriodFrom.Text = "01/03/2008"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(664, 11)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(148, 25)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "for Period From"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(305, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(368, 25)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "Attendance Register And Payment Details"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.cboWorkingAT)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.cboDepartment)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.cboPFStatus)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.cboFinancialYear)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.cboClass)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cboMonth)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cboBranch)
        Me.Panel3.Location = New System.Drawing.Point(4, 41)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1357, 34)
        Me.Panel3.TabIndex = 119
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Black
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Location = New System.Drawing.Point(639, -1)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1, 41)
        Me.Label24.TabIndex = 131
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(548, 4)
        Me.cboWorkingAT.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(89, 25)
        Me.cboWorkingAT.TabIndex = 130
        Me.SalaryDetailToolTip.SetToolTip(Me.cboWorkingAT, "View the Payment details for selected Branch")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(451, 5)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 18)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "Working At"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Black
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Location = New System.Drawing.Point(840, -1)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1, 41)
        Me.Label21.TabIndex = 127
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(748, 4)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(91, 25)
        Me.cboDepartment.TabIndex = 126
        Me.SalaryDetailToolTip.SetToolTip(Me.cboDepartment, "View the Payment Details for selected Department")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(640, 5)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 18)
        Me.Label20.TabIndex = 125
        Me.Label20.Text = "Department"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Location = New System.Drawing.Point(1133, -1)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 41)
        Me.Label7.TabIndex = 124
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(988, 5)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 18)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "Status"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label15.Location = New System.Drawing.Point(987, 0)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(1, 41)
        Me.Label15.TabIndex = 122
        '
        'cboPFStatus
        '
        Me.cboPFStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboPFStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPFStatus.DropDownWidth = 250
        Me.cboPFStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPFStatus.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPFStatus.FormattingEnabled = True
        Me.cboPFStatus.Items.AddRange(New Object() {"All", "PF Applicable Employees", "PF Not Applicable Employees", "ESIC Applicable Employees", "ESIC Not Applicable Employees", "On Payroll", "On Dailywages", "On Contract", "Female Employees", "Male Employees", "Payment Made", "Payment Not Made", "Paymode - By E-Transfer", "Paymode - By Cheque", "Paymode - By Cash"})
        Me.cboPFStatus.Location = New System.Drawing.Point(1049, 4)
        Me.cboPFStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPFStatus.Name = "cboPFStatus"
        Me.cboPFStatus.Size = New System.Drawing.Size(83, 25)
        Me.cboPFStatus.TabIndex = 121
        Me.SalaryDetailToolTip.SetToolTip(Me.cboPFStatus, "View the Payment details for selected Employees Status i.e. show only PF Employees" &
                " , only ESIC Employees etc.")
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Location = New System.Drawing.Point(449, -1)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1, 41)
        Me.Label13.TabIndex = 120
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Location = New System.Drawing.Point(281, -1)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(1, 41)
        Me.Label10.TabIndex = 120
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Location = New System.Drawing.Point(140, 0)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 41)
        Me.Label14.TabIndex = 119
        '
        'grpLoanAdjustment
        '
        Me.grpLoanAdjustment.BackColor = System.Drawing.Color.Transparent
        Me.grpLoanAdjustment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpLoanAdjustment.Controls.Add(Me.Label22)
        Me.grpLoanAdjustment.Controls.Add(Me.Panel2)
        Me.grpLoanAdjustment.Controls.Add(Me.lblMessage)
        Me.grpLoanAdjustment.Controls.Add(Me.sprAdjustment)
        Me.grpLoanAdjustment.Controls.Add(Me.txtInstallment)
        Me.grpLoanAdjustment.Controls.Add(Me.Label18)
        Me.grpLoanAdjustment.Controls.Add(Me.sprLoanAdjustment)
        Me.grpLoanAdjustment.Controls.Add(Me.cboEmployeeName)
        Me.grpLoanAdjustment.Controls.Add(Me.Label12)
        Me.grpLoanAdjustment.Controls.Add(Me.btnCancel)
        Me.grpLoanAdjustment.Controls.Add(Me.btnLoanInstallmentSave)
        Me.grpLoanAdjustment.Controls.Add(Me.cboAdjustInstallment)
        Me.grpLoanAdjustment.Controls.Add(Me.Button1)
        Me.grpLoanAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLoanAdjustment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpLoanAdjustment.Location = New System.Drawing.Point(159, 87)
        Me.grpLoanAdjustment.Margin = New System.Windows.Forms.Padding(4)
        Me.grpLoanAdjustment.Name = "grpLoanAdjustment"
        Me.grpLoanAdjustment.Padding = New System.Windows.Forms.Padding(4)
        Me.grpLoanAdjustment.Size = New System.Drawing.Size(1127, 698)
        Me.grpLoanAdjustment.TabIndex = 118
        Me.grpLoanAdjustment.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(15, 436)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 18)
        Me.Label22.TabIndex = 140
        Me.Label22.Text = "Loan Installment Adjusted in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1124, 30)
        Me.Panel2.TabIndex = 138
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label11.Location = New System.Drawing.Point(1, 2)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1120, 23)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Loan Installment Adjustment"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Location = New System.Drawing.Point(15, 65)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(137, 18)
        Me.lblMessage.TabIndex = 137
        Me.lblMessage.Text = "Loan Installment (s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'sprAdjustment
        '
        Me.sprAdjustment.About = "3.0.2004.2005"
        Me.sprAdjustment.AccessibleDescription = "sprAdjustment, Sheet1, Row 0, Column 0, "
        Me.sprAdjustment.BackColor = System.Drawing.Color.White
        Me.sprAdjustment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAdjustment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAdjustment.Location = New System.Drawing.Point(19, 94)
        Me.sprAdjustment.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAdjustment.Name = "sprAdjustment"
        Me.sprAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAdjustment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAdjustment_Sheet1})
        Me.sprAdjustment.Size = New System.Drawing.Size(1041, 297)
        Me.sprAdjustment.TabIndex = 136
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAdjustment.TextTipAppearance = TipAppearance4
        Me.SalaryDetailToolTip.SetToolTip(Me.sprAdjustment, "Loan Installment / Adjustment Sheet")
        '
        'sprAdjustment_Sheet1
        '
        Me.sprAdjustment_Sheet1.Reset()
        Me.sprAdjustment_Sheet1.SheetName = "Sheet1"
        Me.sprAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAdjustment_Sheet1.ColumnCount = 6
        Me.sprAdjustment_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Adjust"
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Loan Description"
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Principle"
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Interest"
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Adjust In"
        Me.sprAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Installment Month"
        Me.sprAdjustment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprAdjustment_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAdjustment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAdjustment_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.sprAdjustment_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Transparent
        Me.sprAdjustment_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprAdjustment_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAdjustment_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAdjustment_Sheet1.Columns.Get(0).Label = "Adjust"
        Me.sprAdjustment_Sheet1.Columns.Get(0).Locked = False
        Me.sprAdjustment_Sheet1.Columns.Get(0).Width = 55.0!
        Me.sprAdjustment_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAdjustment_Sheet1.Columns.Get(1).Label = "Loan Description"
        Me.sprAdjustment_Sheet1.Columns.Get(1).Locked = True
        Me.sprAdjustment_Sheet1.Columns.Get(1).Width = 161.0!
        Me.sprAdjustment_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(238, Byte), Integer))
        NumberCellType4.DecimalPlaces = 2
        Me.sprAdjustment_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.sprAdjustment_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAdjustment_Sheet1.Columns.Get(2).Label = "Principle"
        Me.sprAdjustment_Sheet1.Columns.Get(2).Locked = True
        Me.sprAdjustment_Sheet1.Columns.Get(2).Width = 112.0!
        Me.sprAdjustment_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAdjustment_Sheet1.Columns.Get(3).Label = "Interest"
        Me.sprAdjustment_Sheet1.Columns.Get(3).Locked = True
        Me.sprAdjustment_Sheet1.Columns.Get(3).Width = 124.0!
        Me.sprAdjustment_Sheet1.Columns.Get(4).Label = "Adjust In"
        Me.sprAdjustment_Sheet1.Columns.Get(4).Width = 118.0!
        Me.sprAdjustment_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprAdjustment_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAdjustment_Sheet1.Columns.Get(5).Label = "Installment Month"
        Me.sprAdjustment_Sheet1.Columns.Get(5).Locked = True
        Me.sprAdjustment_Sheet1.Columns.Get(5).Width = 156.0!
        Me.sprAdjustment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAdjustment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprAdjustment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAdjustment_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAdjustment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprAdjustment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtInstallment
        '
        Me.txtInstallment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInstallment.Enabled = False
        Me.txtInstallment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstallment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtInstallment.Location = New System.Drawing.Point(169, 398)
        Me.txtInstallment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInstallment.Name = "txtInstallment"
        Me.txtInstallment.Size = New System.Drawing.Size(182, 26)
        Me.txtInstallment.TabIndex = 133
        Me.txtInstallment.Text = "0"
        Me.txtInstallment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(15, 400)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 18)
        Me.Label18.TabIndex = 132
        Me.Label18.Text = "Amount to adjust"
        '
        'sprLoanAdjustment
        '
        Me.sprLoanAdjustment.About = "3.0.2004.2005"
        Me.sprLoanAdjustment.AccessibleDescription = "sprLoanAdjustment, Sheet1, Row 0, Column 0, "
        Me.sprLoanAdjustment.BackColor = System.Drawing.Color.White
        Me.sprLoanAdjustment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLoanAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLoanAdjustment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprLoanAdjustment.Location = New System.Drawing.Point(19, 458)
        Me.sprLoanAdjustment.Margin = New System.Windows.Forms.Padding(4)
        Me.sprLoanAdjustment.Name = "sprLoanAdjustment"
        Me.sprLoanAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLoanAdjustment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLoanAdjustment_Sheet1})
        Me.sprLoanAdjustment.Size = New System.Drawing.Size(693, 222)
        Me.sprLoanAdjustment.TabIndex = 131
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLoanAdjustment.TextTipAppearance = TipAppearance5
        '
        'sprLoanAdjustment_Sheet1
        '
        Me.sprLoanAdjustment_Sheet1.Reset()
        Me.sprLoanAdjustment_Sheet1.SheetName = "Sheet1"
        Me.sprLoanAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLoanAdjustment_Sheet1.ColumnCount = 3
        Me.sprLoanAdjustment_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Loan Description"
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Installment Month"
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Adjusted"
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLoanAdjustment_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.sprLoanAdjustment_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Transparent
        Me.sprLoanAdjustment_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLoanAdjustment_Sheet1.Columns.Get(0).Label = "Loan Description"
        Me.sprLoanAdjustment_Sheet1.Columns.Get(0).Locked = True
        Me.sprLoanAdjustment_Sheet1.Columns.Get(0).Width = 182.0!
        Me.sprLoanAdjustment_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Transparent
        Me.sprLoanAdjustment_Sheet1.Columns.Get(1).Label = "Installment Month"
        Me.sprLoanAdjustment_Sheet1.Columns.Get(1).Locked = True
        Me.sprLoanAdjustment_Sheet1.Columns.Get(1).Width = 149.0!
        Me.sprLoanAdjustment_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.Transparent
        NumberCellType5.DecimalPlaces = 2
        Me.sprLoanAdjustment_Sheet1.Columns.Get(2).CellType = NumberCellType5
        Me.sprLoanAdjustment_Sheet1.Columns.Get(2).Label = "Amount Adjusted"
        Me.sprLoanAdjustment_Sheet1.Columns.Get(2).Locked = True
        Me.sprLoanAdjustment_Sheet1.Columns.Get(2).Width = 136.0!
        Me.sprLoanAdjustment_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprLoanAdjustment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLoanAdjustment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLoanAdjustment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLoanAdjustment_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLoanAdjustment_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprLoanAdjustment_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprLoanAdjustment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLoanAdjustment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLoanAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboEmployeeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.ForeColor = System.Drawing.Color.Black
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Items.AddRange(New Object() {"All", "PF Applicable Employees", "PF Not Applicable Employees", "ESIC Applicable Employees", "ESIC Not Applicable Employees"})
        Me.cboEmployeeName.Location = New System.Drawing.Point(157, 31)
        Me.cboEmployeeName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(520, 26)
        Me.cboEmployeeName.TabIndex = 130
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(15, 32)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 18)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "Select Employee"
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(957, 650)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 32)
        Me.btnCancel.TabIndex = 128
        Me.btnCancel.Text = "&Close"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnCancel, "Click here to cancel Loan adjustment details")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnLoanInstallmentSave
        '
        Me.btnLoanInstallmentSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoanInstallmentSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoanInstallmentSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoanInstallmentSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnLoanInstallmentSave.Location = New System.Drawing.Point(863, 650)
        Me.btnLoanInstallmentSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoanInstallmentSave.Name = "btnLoanInstallmentSave"
        Me.btnLoanInstallmentSave.Size = New System.Drawing.Size(92, 32)
        Me.btnLoanInstallmentSave.TabIndex = 127
        Me.btnLoanInstallmentSave.Text = "&OK"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnLoanInstallmentSave, "Click here to save Loan adjustment details")
        Me.btnLoanInstallmentSave.UseVisualStyleBackColor = False
        '
        'cboAdjustInstallment
        '
        Me.cboAdjustInstallment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAdjustInstallment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdjustInstallment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAdjustInstallment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboAdjustInstallment.FormattingEnabled = True
        Me.cboAdjustInstallment.Location = New System.Drawing.Point(8, 582)
        Me.cboAdjustInstallment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAdjustInstallment.Name = "cboAdjustInstallment"
        Me.cboAdjustInstallment.Size = New System.Drawing.Size(157, 25)
        Me.cboAdjustInstallment.TabIndex = 122
        Me.cboAdjustInstallment.Visible = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.VioletBackGround
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(720, 318)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(225, 28)
        Me.Button1.TabIndex = 134
        Me.Button1.Text = "Prepare Salary Sheet"
        Me.SalaryDetailToolTip.SetToolTip(Me.Button1, "Prepare Salary Sheet Fr All employees.")
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'grpArreares
        '
        Me.grpArreares.Controls.Add(Me.pnlautoCalculateArrears)
        Me.grpArreares.Controls.Add(Me.btnAutoCalculateArrears)
        Me.grpArreares.Controls.Add(Me.mskArrearsToFY)
        Me.grpArreares.Controls.Add(Me.Label33)
        Me.grpArreares.Controls.Add(Me.cboArrearsTo)
        Me.grpArreares.Controls.Add(Me.Label32)
        Me.grpArreares.Controls.Add(Me.Label30)
        Me.grpArreares.Controls.Add(Me.mskArrearsReceivedFY)
        Me.grpArreares.Controls.Add(Me.cboArrearsReceivedFrom)
        Me.grpArreares.Controls.Add(Me.Label28)
        Me.grpArreares.Controls.Add(Me.txtArrearsReceivedForMonths)
        Me.grpArreares.Controls.Add(Me.Label27)
        Me.grpArreares.Controls.Add(Me.btnCloseArrears)
        Me.grpArreares.Controls.Add(Me.btnSaveArrears)
        Me.grpArreares.Controls.Add(Me.sprArrears)
        Me.grpArreares.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpArreares.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpArreares.Location = New System.Drawing.Point(8, 78)
        Me.grpArreares.Margin = New System.Windows.Forms.Padding(4)
        Me.grpArreares.Name = "grpArreares"
        Me.grpArreares.Padding = New System.Windows.Forms.Padding(4)
        Me.grpArreares.Size = New System.Drawing.Size(1348, 673)
        Me.grpArreares.TabIndex = 140
        Me.grpArreares.TabStop = False
        Me.grpArreares.Text = "Arrears Details For "
        Me.grpArreares.Visible = False
        '
        'pnlautoCalculateArrears
        '
        Me.pnlautoCalculateArrears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlautoCalculateArrears.Controls.Add(Me.Label34)
        Me.pnlautoCalculateArrears.Controls.Add(Me.chkAllList)
        Me.pnlautoCalculateArrears.Controls.Add(Me.Label29)
        Me.pnlautoCalculateArrears.Controls.Add(Me.chkCalculateFisedDaysArrears)
        Me.pnlautoCalculateArrears.Controls.Add(Me.cboArrearsPayScale)
        Me.pnlautoCalculateArrears.Controls.Add(Me.Label31)
        Me.pnlautoCalculateArrears.Location = New System.Drawing.Point(404, 14)
        Me.pnlautoCalculateArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlautoCalculateArrears.Name = "pnlautoCalculateArrears"
        Me.pnlautoCalculateArrears.Size = New System.Drawing.Size(937, 356)
        Me.pnlautoCalculateArrears.TabIndex = 152
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(43, 5)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(170, 17)
        Me.Label34.TabIndex = 150
        Me.Label34.Text = "Calculate Arrears On :"
        '
        'chkAllList
        '
        Me.chkAllList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkAllList.CheckOnClick = True
        Me.chkAllList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllList.FormattingEnabled = True
        Me.chkAllList.Location = New System.Drawing.Point(8, 26)
        Me.chkAllList.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAllList.Name = "chkAllList"
        Me.chkAllList.Size = New System.Drawing.Size(255, 306)
        Me.chkAllList.TabIndex = 149
        Me.SalaryDetailToolTip.SetToolTip(Me.chkAllList, "Tick the Allowances for which you want to calculate the Arrears.")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(276, 117)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(660, 135)
        Me.Label29.TabIndex = 148
        Me.Label29.Text = resources.GetString("Label29.Text")
        '
        'chkCalculateFisedDaysArrears
        '
        Me.chkCalculateFisedDaysArrears.AutoSize = True
        Me.chkCalculateFisedDaysArrears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCalculateFisedDaysArrears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalculateFisedDaysArrears.ForeColor = System.Drawing.Color.Black
        Me.chkCalculateFisedDaysArrears.Location = New System.Drawing.Point(283, 65)
        Me.chkCalculateFisedDaysArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCalculateFisedDaysArrears.Name = "chkCalculateFisedDaysArrears"
        Me.chkCalculateFisedDaysArrears.Size = New System.Drawing.Size(331, 21)
        Me.chkCalculateFisedDaysArrears.TabIndex = 147
        Me.chkCalculateFisedDaysArrears.Text = "Calculate Arrears For Fixed No. of Day(s)."
        Me.SalaryDetailToolTip.SetToolTip(Me.chkCalculateFisedDaysArrears, "Tick if you want to compute the Arrears for Fixed no. of Days.")
        Me.chkCalculateFisedDaysArrears.UseVisualStyleBackColor = True
        '
        'cboArrearsPayScale
        '
        Me.cboArrearsPayScale.BackColor = System.Drawing.Color.White
        Me.cboArrearsPayScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrearsPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrearsPayScale.ForeColor = System.Drawing.Color.Black
        Me.cboArrearsPayScale.FormattingEnabled = True
        Me.cboArrearsPayScale.Location = New System.Drawing.Point(549, 30)
        Me.cboArrearsPayScale.Margin = New System.Windows.Forms.Padding(4)
        Me.cboArrearsPayScale.Name = "cboArrearsPayScale"
        Me.cboArrearsPayScale.Size = New System.Drawing.Size(207, 25)
        Me.cboArrearsPayScale.TabIndex = 146
        Me.SalaryDetailToolTip.SetToolTip(Me.cboArrearsPayScale, "Select the Pay Scale as per you want to compute the Arrers.")
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(276, 32)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(238, 18)
        Me.Label31.TabIndex = 145
        Me.Label31.Text = "Calculate Arrears with Pay Scale of"
        '
        'btnAutoCalculateArrears
        '
        Me.btnAutoCalculateArrears.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAutoCalculateArrears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutoCalculateArrears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoCalculateArrears.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAutoCalculateArrears.Location = New System.Drawing.Point(1167, 22)
        Me.btnAutoCalculateArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAutoCalculateArrears.Name = "btnAutoCalculateArrears"
        Me.btnAutoCalculateArrears.Size = New System.Drawing.Size(173, 30)
        Me.btnAutoCalculateArrears.TabIndex = 151
        Me.btnAutoCalculateArrears.Text = "&Auto Calculate Arrears"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnAutoCalculateArrears, "Click here to autocalculate Arrears.")
        Me.btnAutoCalculateArrears.UseVisualStyleBackColor = True
        '
        'mskArrearsToFY
        '
        Me.mskArrearsToFY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskArrearsToFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskArrearsToFY.Location = New System.Drawing.Point(601, 28)
        Me.mskArrearsToFY.Margin = New System.Windows.Forms.Padding(4)
        Me.mskArrearsToFY.Mask = "####-####"
        Me.mskArrearsToFY.Name = "mskArrearsToFY"
        Me.mskArrearsToFY.Size = New System.Drawing.Size(111, 24)
        Me.mskArrearsToFY.TabIndex = 150
        Me.mskArrearsToFY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SalaryDetailToolTip.SetToolTip(Me.mskArrearsToFY, "Enter the F.Y. upto which Arrears is to be given")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(549, 30)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 18)
        Me.Label33.TabIndex = 149
        Me.Label33.Text = "of F.Y."
        '
        'cboArrearsTo
        '
        Me.cboArrearsTo.BackColor = System.Drawing.Color.White
        Me.cboArrearsTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrearsTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrearsTo.ForeColor = System.Drawing.Color.Black
        Me.cboArrearsTo.FormattingEnabled = True
        Me.cboArrearsTo.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboArrearsTo.Location = New System.Drawing.Point(461, 27)
        Me.cboArrearsTo.Margin = New System.Windows.Forms.Padding(4)
        Me.cboArrearsTo.Name = "cboArrearsTo"
        Me.cboArrearsTo.Size = New System.Drawing.Size(83, 25)
        Me.cboArrearsTo.TabIndex = 148
        Me.SalaryDetailToolTip.SetToolTip(Me.cboArrearsTo, "Select the Month upto which Arrears is to be given")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(436, 28)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 18)
        Me.Label32.TabIndex = 147
        Me.Label32.Text = "to"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(761, 30)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 18)
        Me.Label30.TabIndex = 144
        Me.Label30.Text = "month(s)."
        Me.Label30.Visible = False
        '
        'mskArrearsReceivedFY
        '
        Me.mskArrearsReceivedFY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskArrearsReceivedFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskArrearsReceivedFY.Location = New System.Drawing.Point(320, 27)
        Me.mskArrearsReceivedFY.Margin = New System.Windows.Forms.Padding(4)
        Me.mskArrearsReceivedFY.Mask = "####-####"
        Me.mskArrearsReceivedFY.Name = "mskArrearsReceivedFY"
        Me.mskArrearsReceivedFY.Size = New System.Drawing.Size(111, 24)
        Me.mskArrearsReceivedFY.TabIndex = 142
        Me.mskArrearsReceivedFY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SalaryDetailToolTip.SetToolTip(Me.mskArrearsReceivedFY, "Enter the F.Y. from which Arrears is to be given.")
        '
        'cboArrearsReceivedFrom
        '
        Me.cboArrearsReceivedFrom.BackColor = System.Drawing.Color.White
        Me.cboArrearsReceivedFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrearsReceivedFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrearsReceivedFrom.ForeColor = System.Drawing.Color.Black
        Me.cboArrearsReceivedFrom.FormattingEnabled = True
        Me.cboArrearsReceivedFrom.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboArrearsReceivedFrom.Location = New System.Drawing.Point(181, 27)
        Me.cboArrearsReceivedFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.cboArrearsReceivedFrom.Name = "cboArrearsReceivedFrom"
        Me.cboArrearsReceivedFrom.Size = New System.Drawing.Size(83, 25)
        Me.cboArrearsReceivedFrom.TabIndex = 141
        Me.SalaryDetailToolTip.SetToolTip(Me.cboArrearsReceivedFrom, "Select the Month from which arrears is to give.")
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(268, 28)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 18)
        Me.Label28.TabIndex = 140
        Me.Label28.Text = "of F.Y."
        '
        'txtArrearsReceivedForMonths
        '
        Me.txtArrearsReceivedForMonths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrearsReceivedForMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrearsReceivedForMonths.Location = New System.Drawing.Point(715, 28)
        Me.txtArrearsReceivedForMonths.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArrearsReceivedForMonths.Multiline = True
        Me.txtArrearsReceivedForMonths.Name = "txtArrearsReceivedForMonths"
        Me.txtArrearsReceivedForMonths.Size = New System.Drawing.Size(46, 25)
        Me.txtArrearsReceivedForMonths.TabIndex = 139
        Me.SalaryDetailToolTip.SetToolTip(Me.txtArrearsReceivedForMonths, "Total no. of Month(s) for which the Employee has received Arrears.")
        Me.txtArrearsReceivedForMonths.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(11, 28)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(156, 18)
        Me.Label27.TabIndex = 138
        Me.Label27.Text = "Arrears Received from"
        '
        'btnCloseArrears
        '
        Me.btnCloseArrears.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseArrears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseArrears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseArrears.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseArrears.Location = New System.Drawing.Point(1260, 622)
        Me.btnCloseArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseArrears.Name = "btnCloseArrears"
        Me.btnCloseArrears.Size = New System.Drawing.Size(76, 30)
        Me.btnCloseArrears.TabIndex = 137
        Me.btnCloseArrears.Text = "&Close"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnCloseArrears, "Gets the Attendance details from Monthly Manual Attendance Register for all Emplo" &
                "yees")
        Me.btnCloseArrears.UseVisualStyleBackColor = True
        '
        'btnSaveArrears
        '
        Me.btnSaveArrears.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveArrears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveArrears.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveArrears.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveArrears.Location = New System.Drawing.Point(1181, 622)
        Me.btnSaveArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveArrears.Name = "btnSaveArrears"
        Me.btnSaveArrears.Size = New System.Drawing.Size(76, 30)
        Me.btnSaveArrears.TabIndex = 136
        Me.btnSaveArrears.Text = "&OK"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnSaveArrears, "Gets the Attendance details from Monthly Manual Attendance Register for all Emplo" &
                "yees")
        Me.btnSaveArrears.UseVisualStyleBackColor = True
        '
        'sprArrears
        '
        Me.sprArrears.About = "3.0.2004.2005"
        Me.sprArrears.AccessibleDescription = "sprArrears, Sheet1, Row 0, Column 0, "
        Me.sprArrears.BackColor = System.Drawing.Color.Transparent
        Me.sprArrears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprArrears.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprArrears.EditModeReplace = True
        Me.sprArrears.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprArrears.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprArrears.Location = New System.Drawing.Point(0, 57)
        Me.sprArrears.Margin = New System.Windows.Forms.Padding(4)
        Me.sprArrears.Name = "sprArrears"
        Me.sprArrears.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprArrears.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprArrears_Sheet1})
        Me.sprArrears.Size = New System.Drawing.Size(1346, 557)
        Me.sprArrears.TabIndex = 87
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprArrears.TextTipAppearance = TipAppearance6
        Me.SalaryDetailToolTip.SetToolTip(Me.sprArrears, "Arrears Details of the Selected . To get the Arrears sheet to be filled automatic" &
                "ally just click on 'Autocalculate Arrears' Button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(To delete the Arre" &
                "ars Details Selecte the Row(s) & press 'Delete')")
        '
        'sprArrears_Sheet1
        '
        Me.sprArrears_Sheet1.Reset()
        Me.sprArrears_Sheet1.SheetName = "Sheet1"
        Me.sprArrears_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprArrears_Sheet1.ColumnCount = 3
        Me.sprArrears_Sheet1.RowCount = 10
        Me.sprArrears_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprArrears_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.Empty
        Me.sprArrears_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Arrears Days"
        Me.sprArrears_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Month"
        Me.sprArrears_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "F.Y."
        Me.sprArrears_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprArrears_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprArrears_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprArrears_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprArrears_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        NumberCellType6.DecimalPlaces = 2
        Me.sprArrears_Sheet1.Columns.Get(0).CellType = NumberCellType6
        Me.sprArrears_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprArrears_Sheet1.Columns.Get(0).Label = "Arrears Days"
        Me.sprArrears_Sheet1.Columns.Get(0).Width = 68.0!
        Me.sprArrears_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprArrears_Sheet1.Columns.Get(1).Label = "Month"
        Me.sprArrears_Sheet1.Columns.Get(1).Locked = True
        Me.sprArrears_Sheet1.Columns.Get(1).Width = 73.0!
        Me.sprArrears_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "####-####"
        Me.sprArrears_Sheet1.Columns.Get(2).CellType = MaskCellType1
        Me.sprArrears_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprArrears_Sheet1.Columns.Get(2).Label = "F.Y."
        Me.sprArrears_Sheet1.Columns.Get(2).Locked = True
        Me.sprArrears_Sheet1.Columns.Get(2).Width = 101.0!
        Me.sprArrears_Sheet1.FrozenColumnCount = 1
        Me.sprArrears_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprArrears_Sheet1.RowHeader.AutoTextIndex = 0
        Me.sprArrears_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprArrears_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprArrears_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprArrears_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprArrears_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprArrears_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprArrears_Sheet1.Rows.Get(7).Height = 19.0!
        Me.sprArrears_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprArrears_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprArrears_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprArrears_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprArrears_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprArrears.SetViewportLeftColumn(0, 0, 1)
        Me.sprArrears.SetActiveViewport(0, 0, -1)
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(679, 35)
        Me.lblReadOnly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(98, 18)
        Me.lblReadOnly.TabIndex = 129
        Me.lblReadOnly.Text = "(Read Only)"
        Me.SalaryDetailToolTip.SetToolTip(Me.lblReadOnly, "Payment Details are read only , you can not make the changes.")
        Me.lblReadOnly.Visible = False
        '
        'btnFillFromAttendanceRegister
        '
        Me.btnFillFromAttendanceRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromAttendanceRegister.FlatAppearance.BorderSize = 0
        Me.btnFillFromAttendanceRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromAttendanceRegister.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromAttendanceRegister.Location = New System.Drawing.Point(1151, 28)
        Me.btnFillFromAttendanceRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAttendanceRegister.Name = "btnFillFromAttendanceRegister"
        Me.btnFillFromAttendanceRegister.Size = New System.Drawing.Size(216, 30)
        Me.btnFillFromAttendanceRegister.TabIndex = 134
        Me.btnFillFromAttendanceRegister.Text = "Fill From Attendance System" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SalaryDetailToolTip.SetToolTip(Me.btnFillFromAttendanceRegister, "Fill the Attendance Register from data that have been imported from Attendance Sy" &
                "stem.")
        Me.btnFillFromAttendanceRegister.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnViewAllABRYEmployee)
        Me.Panel1.Controls.Add(Me.btnImportAllowanceAndDeductionTemplate)
        Me.Panel1.Controls.Add(Me.grpProgBarload)
        Me.Panel1.Controls.Add(Me.lblstmsg)
        Me.Panel1.Controls.Add(Me.butImportAttendanceTemplate)
        Me.Panel1.Controls.Add(Me.btnFillFromManualAttendanceRegister)
        Me.Panel1.Controls.Add(Me.btnFillFromAttendanceRegister)
        Me.Panel1.Controls.Add(Me.btnF7)
        Me.Panel1.Controls.Add(Me.btnF5)
        Me.Panel1.Controls.Add(Me.lblDeductorPayName)
        Me.Panel1.Controls.Add(Me.lblReadOnly)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1371, 58)
        Me.Panel1.TabIndex = 117
        '
        'btnViewAllABRYEmployee
        '
        Me.btnViewAllABRYEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewAllABRYEmployee.ForeColor = System.Drawing.Color.Red
        Me.btnViewAllABRYEmployee.Location = New System.Drawing.Point(592, 4)
        Me.btnViewAllABRYEmployee.Name = "btnViewAllABRYEmployee"
        Me.btnViewAllABRYEmployee.Size = New System.Drawing.Size(278, 30)
        Me.btnViewAllABRYEmployee.TabIndex = 145
        Me.btnViewAllABRYEmployee.Text = "View All ABRY Employee"
        Me.btnViewAllABRYEmployee.UseVisualStyleBackColor = True
        '
        'btnImportAllowanceAndDeductionTemplate
        '
        Me.btnImportAllowanceAndDeductionTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportAllowanceAndDeductionTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportAllowanceAndDeductionTemplate.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnImportAllowanceAndDeductionTemplate.Location = New System.Drawing.Point(1093, 1)
        Me.btnImportAllowanceAndDeductionTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportAllowanceAndDeductionTemplate.Name = "btnImportAllowanceAndDeductionTemplate"
        Me.btnImportAllowanceAndDeductionTemplate.Size = New System.Drawing.Size(273, 28)
        Me.btnImportAllowanceAndDeductionTemplate.TabIndex = 144
        Me.btnImportAllowanceAndDeductionTemplate.Text = "Import Variable Allow. && Dedn. Template"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnImportAllowanceAndDeductionTemplate, "Deletes the Attendance & Payment Details For all Employees for selected Month of " &
                "selected F.Y.")
        Me.btnImportAllowanceAndDeductionTemplate.UseVisualStyleBackColor = True
        '
        'grpProgBarload
        '
        Me.grpProgBarload.BackColor = System.Drawing.Color.Transparent
        Me.grpProgBarload.Controls.Add(Me.Label36)
        Me.grpProgBarload.Controls.Add(Me.ProgressBarl)
        Me.grpProgBarload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpProgBarload.Location = New System.Drawing.Point(315, 7)
        Me.grpProgBarload.Margin = New System.Windows.Forms.Padding(4)
        Me.grpProgBarload.Name = "grpProgBarload"
        Me.grpProgBarload.Padding = New System.Windows.Forms.Padding(4)
        Me.grpProgBarload.Size = New System.Drawing.Size(240, 39)
        Me.grpProgBarload.TabIndex = 142
        Me.grpProgBarload.TabStop = False
        Me.grpProgBarload.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 16)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(95, 17)
        Me.Label36.TabIndex = 132
        Me.Label36.Text = "Please Wait..."
        '
        'ProgressBarl
        '
        Me.ProgressBarl.ForeColor = System.Drawing.Color.Blue
        Me.ProgressBarl.Location = New System.Drawing.Point(103, 10)
        Me.ProgressBarl.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBarl.Name = "ProgressBarl"
        Me.ProgressBarl.Size = New System.Drawing.Size(133, 26)
        Me.ProgressBarl.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBarl.TabIndex = 131
        '
        'lblstmsg
        '
        Me.lblstmsg.AutoSize = True
        Me.lblstmsg.BackColor = System.Drawing.Color.Transparent
        Me.lblstmsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstmsg.ForeColor = System.Drawing.Color.Red
        Me.lblstmsg.Location = New System.Drawing.Point(1, 27)
        Me.lblstmsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblstmsg.Name = "lblstmsg"
        Me.lblstmsg.Size = New System.Drawing.Size(567, 17)
        Me.lblstmsg.TabIndex = 143
        Me.lblstmsg.Text = "(After Selecting the specified criteria please select month to load the details)"
        '
        'butImportAttendanceTemplate
        '
        Me.butImportAttendanceTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butImportAttendanceTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butImportAttendanceTemplate.ForeColor = System.Drawing.Color.BlueViolet
        Me.butImportAttendanceTemplate.Location = New System.Drawing.Point(892, 0)
        Me.butImportAttendanceTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.butImportAttendanceTemplate.Name = "butImportAttendanceTemplate"
        Me.butImportAttendanceTemplate.Size = New System.Drawing.Size(203, 28)
        Me.butImportAttendanceTemplate.TabIndex = 136
        Me.butImportAttendanceTemplate.Text = "Import Attendance Template"
        Me.SalaryDetailToolTip.SetToolTip(Me.butImportAttendanceTemplate, "Deletes the Attendance & Payment Details For all Employees for selected Month of " &
                "selected F.Y.")
        Me.butImportAttendanceTemplate.UseVisualStyleBackColor = True
        '
        'btnFillFromManualAttendanceRegister
        '
        Me.btnFillFromManualAttendanceRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromManualAttendanceRegister.FlatAppearance.BorderSize = 0
        Me.btnFillFromManualAttendanceRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromManualAttendanceRegister.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromManualAttendanceRegister.Location = New System.Drawing.Point(892, 28)
        Me.btnFillFromManualAttendanceRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromManualAttendanceRegister.Name = "btnFillFromManualAttendanceRegister"
        Me.btnFillFromManualAttendanceRegister.Size = New System.Drawing.Size(257, 30)
        Me.btnFillFromManualAttendanceRegister.TabIndex = 135
        Me.btnFillFromManualAttendanceRegister.Text = "Fill From Manual Attendance Register"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnFillFromManualAttendanceRegister, "Gets the Attendance details from Monthly Manual Attendance Register for all Emplo" &
                "yees")
        Me.btnFillFromManualAttendanceRegister.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF7.Location = New System.Drawing.Point(1303, -2)
        Me.btnF7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(47, 26)
        Me.btnF7.TabIndex = 83
        Me.btnF7.Text = "F7"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnF7, "Print Check")
        Me.btnF7.UseVisualStyleBackColor = True
        Me.btnF7.Visible = False
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF5.Location = New System.Drawing.Point(1248, -2)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(47, 26)
        Me.btnF5.TabIndex = 82
        Me.btnF5.Text = "F5"
        Me.SalaryDetailToolTip.SetToolTip(Me.btnF5, "Generate Monthly Payment Details For Selected Employee")
        Me.btnF5.UseVisualStyleBackColor = True
        Me.btnF5.Visible = False
        '
        'lblDeductorPayName
        '
        Me.lblDeductorPayName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorPayName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorPayName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorPayName.Location = New System.Drawing.Point(4, 2)
        Me.lblDeductorPayName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorPayName.Name = "lblDeductorPayName"
        Me.lblDeductorPayName.Size = New System.Drawing.Size(597, 22)
        Me.lblDeductorPayName.TabIndex = 77
        Me.lblDeductorPayName.Text = "Deductor Name"
        Me.SalaryDetailToolTip.SetToolTip(Me.lblDeductorPayName, "Company Name")
        '
        'SalaryDetailToolTip
        '
        Me.SalaryDetailToolTip.AutoPopDelay = 5000
        Me.SalaryDetailToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SalaryDetailToolTip.InitialDelay = 500
        Me.SalaryDetailToolTip.ReshowDelay = 10
        '
        'chkApplyPTChange
        '
        Me.chkApplyPTChange.AutoSize = True
        Me.chkApplyPTChange.Checked = True
        Me.chkApplyPTChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyPTChange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkApplyPTChange.ForeColor = System.Drawing.Color.Red
        Me.chkApplyPTChange.Location = New System.Drawing.Point(771, 849)
        Me.chkApplyPTChange.Margin = New System.Windows.Forms.Padding(4)
        Me.chkApplyPTChange.Name = "chkApplyPTChange"
        Me.chkApplyPTChange.Size = New System.Drawing.Size(360, 21)
        Me.chkApplyPTChange.TabIndex = 145
        Me.chkApplyPTChange.Text = "Apply MVAT-PT Changes for Female (w.e.f.01/04/15)"
        Me.SalaryDetailToolTip.SetToolTip(Me.chkApplyPTChange, resources.GetString("chkApplyPTChange.ToolTip"))
        Me.chkApplyPTChange.UseVisualStyleBackColor = True
        Me.chkApplyPTChange.Visible = False
        '
        'lnkPTChange
        '
        Me.lnkPTChange.AutoSize = True
        Me.lnkPTChange.Location = New System.Drawing.Point(1139, 852)
        Me.lnkPTChange.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPTChange.Name = "lnkPTChange"
        Me.lnkPTChange.Size = New System.Drawing.Size(223, 17)
        Me.lnkPTChange.TabIndex = 146
        Me.lnkPTChange.TabStop = True
        Me.lnkPTChange.Text = "Maharashtra-PT-Changes-Female"
        Me.SalaryDetailToolTip.SetToolTip(Me.lnkPTChange, resources.GetString("lnkPTChange.ToolTip"))
        Me.lnkPTChange.Visible = False
        '
        'txtEmpCode
        '
        Me.txtEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCode.Location = New System.Drawing.Point(116, 65)
        Me.txtEmpCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.Size = New System.Drawing.Size(80, 23)
        Me.txtEmpCode.TabIndex = 148
        Me.SalaryDetailToolTip.SetToolTip(Me.txtEmpCode, "Enter Employee Code and press Enter Key from Keyboard")
        '
        'lblEmpCode
        '
        Me.lblEmpCode.AutoSize = True
        Me.lblEmpCode.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpCode.ForeColor = System.Drawing.Color.Black
        Me.lblEmpCode.Location = New System.Drawing.Point(5, 68)
        Me.lblEmpCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpCode.Name = "lblEmpCode"
        Me.lblEmpCode.Size = New System.Drawing.Size(92, 18)
        Me.lblEmpCode.TabIndex = 147
        Me.lblEmpCode.Text = "Emp. Code"
        '
        'grpPayslipMargin
        '
        Me.grpPayslipMargin.Controls.Add(Me.Label41)
        Me.grpPayslipMargin.Controls.Add(Me.Label42)
        Me.grpPayslipMargin.Controls.Add(Me.Label40)
        Me.grpPayslipMargin.Controls.Add(Me.Label39)
        Me.grpPayslipMargin.Controls.Add(Me.txtTop)
        Me.grpPayslipMargin.Controls.Add(Me.Label38)
        Me.grpPayslipMargin.Controls.Add(Me.Label37)
        Me.grpPayslipMargin.Controls.Add(Me.txtLeft)
        Me.grpPayslipMargin.Location = New System.Drawing.Point(271, 447)
        Me.grpPayslipMargin.Margin = New System.Windows.Forms.Padding(4)
        Me.grpPayslipMargin.Name = "grpPayslipMargin"
        Me.grpPayslipMargin.Padding = New System.Windows.Forms.Padding(4)
        Me.grpPayslipMargin.Size = New System.Drawing.Size(627, 43)
        Me.grpPayslipMargin.TabIndex = 149
        Me.grpPayslipMargin.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(487, 15)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(145, 17)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "ABRY Validity Expired"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.LightPink
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Location = New System.Drawing.Point(453, 14)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 19)
        Me.Label42.TabIndex = 6
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(331, 15)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120, 17)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Salary Slip Mailed"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.PaleGreen
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Location = New System.Drawing.Point(297, 14)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 19)
        Me.Label39.TabIndex = 4
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(228, 14)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(41, 22)
        Me.txtTop.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(185, 17)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 17)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Top"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 16)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(136, 17)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Payslip Margin:  Left"
        '
        'txtLeft
        '
        Me.txtLeft.Location = New System.Drawing.Point(144, 14)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(35, 22)
        Me.txtLeft.TabIndex = 0
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(7, 847)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(85, 31)
        Me.RichTextBox1.TabIndex = 150
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'chkApplyPTChange2023
        '
        Me.chkApplyPTChange2023.AutoSize = True
        Me.chkApplyPTChange2023.Checked = True
        Me.chkApplyPTChange2023.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyPTChange2023.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkApplyPTChange2023.ForeColor = System.Drawing.Color.Red
        Me.chkApplyPTChange2023.Location = New System.Drawing.Point(112, 846)
        Me.chkApplyPTChange2023.Margin = New System.Windows.Forms.Padding(4)
        Me.chkApplyPTChange2023.Name = "chkApplyPTChange2023"
        Me.chkApplyPTChange2023.Size = New System.Drawing.Size(376, 21)
        Me.chkApplyPTChange2023.TabIndex = 151
        Me.chkApplyPTChange2023.Text = "Apply MVAT-PT Changes for Female (w.e.f.01/04/2023)"
        Me.SalaryDetailToolTip.SetToolTip(Me.chkApplyPTChange2023, resources.GetString("chkApplyPTChange2023.ToolTip"))
        Me.chkApplyPTChange2023.UseVisualStyleBackColor = True
        Me.chkApplyPTChange2023.Visible = False
        '
        'lnkPTChange2023
        '
        Me.lnkPTChange2023.AutoSize = True
        Me.lnkPTChange2023.Location = New System.Drawing.Point(494, 848)
        Me.lnkPTChange2023.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPTChange2023.Name = "lnkPTChange2023"
        Me.lnkPTChange2023.Size = New System.Drawing.Size(259, 17)
        Me.lnkPTChange2023.TabIndex = 152
        Me.lnkPTChange2023.TabStop = True
        Me.lnkPTChange2023.Text = "Maharashtra-PT-Changes-Female 2023"
        Me.SalaryDetailToolTip.SetToolTip(Me.lnkPTChange2023, resources.GetString("lnkPTChange2023.ToolTip"))
        Me.lnkPTChange2023.Visible = False
        '
        'frmDeductorWiseEmployeepaymentStructure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1371, 922)
        Me.Controls.Add(Me.lnkPTChange2023)
        Me.Controls.Add(Me.chkApplyPTChange2023)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.grpPayslipMargin)
        Me.Controls.Add(Me.txtEmpCode)
        Me.Controls.Add(Me.lblEmpCode)
        Me.Controls.Add(Me.grpProgressBar)
        Me.Controls.Add(Me.lnkPTChange)
        Me.Controls.Add(Me.chkApplyPTChange)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDeductorWiseEmployeepaymentStructure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AdminA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.cnxtMnuSpread.ResumeLayout(False)
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpeningBalance.ResumeLayout(False)
        Me.pnlOpeningBalance.PerformLayout()
        CType(Me.sprDefinedOpeningBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDefinedOpeningBalance_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProgressBar.ResumeLayout(False)
        Me.grpProgressBar.PerformLayout()
        CType(Me.sprpaymentSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprpaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picExpandAttDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExpantPaymentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grpLoanAdjustment.ResumeLayout(False)
        Me.grpLoanAdjustment.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLoanAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLoanAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpArreares.ResumeLayout(False)
        Me.grpArreares.PerformLayout()
        Me.pnlautoCalculateArrears.ResumeLayout(False)
        Me.pnlautoCalculateArrears.PerformLayout()
        CType(Me.sprArrears, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprArrears_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpProgBarload.ResumeLayout(False)
        Me.grpProgBarload.PerformLayout()
        Me.grpPayslipMargin.ResumeLayout(False)
        Me.grpPayslipMargin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
