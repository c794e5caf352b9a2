Partial Class frmMISReports
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents pnlEmployeeConditions As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHiddenColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlTransferCondition As System.Windows.Forms.Panel
    Friend WithEvents lblReportHeading As System.Windows.Forms.Label
    Friend WithEvents cboFYMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents mskToJoiningDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mskFromJoiningDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkEmployeeJoinedRange As System.Windows.Forms.CheckBox
    Friend WithEvents sprDeductee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeductee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprResult_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlDeducteeCondition As System.Windows.Forms.Panel
    Friend WithEvents lblTransName As System.Windows.Forms.Label
    Friend WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents lblTransFY As System.Windows.Forms.Label
    Friend WithEvents cboTransactionFY As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents sprTransactionDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransactionDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprOtherClient As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOtherClient_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSalaryIncrementDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSalaryIncrementDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblSalMonth As System.Windows.Forms.Label
    Friend WithEvents cboSalaryMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents btnExport1 As System.Windows.Forms.Button
    Friend WithEvents butExportII As System.Windows.Forms.Button
    Friend WithEvents grpPrintSetting As System.Windows.Forms.GroupBox
    Friend WithEvents grpCustomSetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseAutoSetting As System.Windows.Forms.CheckBox
    Friend WithEvents txtPageFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPageTo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents optPageRange As System.Windows.Forms.RadioButton

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblReportHeading = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.butPrintSetting = New System.Windows.Forms.Button()
        Me.btnExport1 = New System.Windows.Forms.Button()
        Me.butExportII = New System.Windows.Forms.Button()
        Me.btnCustomizeReportStructure = New System.Windows.Forms.Button()
        Me.btnFormat = New System.Windows.Forms.Button()
        Me.pnlEmployeeConditions = New System.Windows.Forms.Panel()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboFYMonth = New System.Windows.Forms.ComboBox()
        Me.chkEmployeeJoinedRange = New System.Windows.Forms.CheckBox()
        Me.mskFromJoiningDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskToJoiningDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblSalMonth = New System.Windows.Forms.Label()
        Me.cboSalaryMonth = New System.Windows.Forms.ComboBox()
        Me.lblEmployeeName = New System.Windows.Forms.Label()
        Me.cboEmployeeList = New System.Windows.Forms.ComboBox()
        Me.pnlTransferCondition = New System.Windows.Forms.Panel()
        Me.pnlDeducteeCondition = New System.Windows.Forms.Panel()
        Me.lblTransFY = New System.Windows.Forms.Label()
        Me.cboTransactionFY = New System.Windows.Forms.ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.chkIncludeLeftEmployee = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.sprResult = New FarPoint.Win.Spread.FpSpread()
        Me.sprResult_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprDeductee = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeductee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprTransactionDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprTransactionDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprOtherClient = New FarPoint.Win.Spread.FpSpread()
        Me.sprOtherClient_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprSalaryIncrementDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprSalaryIncrementDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.cboPaperSize1 = New System.Windows.Forms.ComboBox()
        Me.txtPaperWidth = New System.Windows.Forms.TextBox()
        Me.txtPaperHeight = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optPotrate = New System.Windows.Forms.RadioButton()
        Me.optLandScape = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtTopMargin = New System.Windows.Forms.TextBox()
        Me.grpCustomSetting = New System.Windows.Forms.GroupBox()
        Me.optAllPages = New System.Windows.Forms.RadioButton()
        Me.optPageRange = New System.Windows.Forms.RadioButton()
        Me.txtPageFrom = New System.Windows.Forms.TextBox()
        Me.txtPageTo = New System.Windows.Forms.TextBox()
        Me.grpPrintSetting = New System.Windows.Forms.GroupBox()
        Me.chkUseAutoSetting = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.btnPrintCancel = New System.Windows.Forms.Button()
        Me.grpReportSettings = New System.Windows.Forms.GroupBox()
        Me.sprColumnList = New FarPoint.Win.Spread.FpSpread()
        Me.sprColumnList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboReportFont = New System.Windows.Forms.ComboBox()
        Me.txtRowHeight = New System.Windows.Forms.TextBox()
        Me.btbApplyReportSettings = New System.Windows.Forms.Button()
        Me.btnExitReportSettings = New System.Windows.Forms.Button()
        Me.grpReportGroupingCriteria = New System.Windows.Forms.GroupBox()
        Me.chkDepartment = New System.Windows.Forms.CheckBox()
        Me.chkDesignation = New System.Windows.Forms.CheckBox()
        Me.chkClass = New System.Windows.Forms.CheckBox()
        Me.chkEmployementType = New System.Windows.Forms.CheckBox()
        Me.chkWorkingAT = New System.Windows.Forms.CheckBox()
        Me.chkGroup = New System.Windows.Forms.CheckBox()
        Me.chkPaymentMode = New System.Windows.Forms.CheckBox()
        Me.btnSaveG = New System.Windows.Forms.Button()
        Me.btnCLoseGruping = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboCellHorizontalAlighment = New System.Windows.Forms.ComboBox()
        Me.cboCellVerticalAlignment = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cboCellFont = New System.Windows.Forms.ComboBox()
        Me.cboCellStyle = New System.Windows.Forms.ComboBox()
        Me.cboCellFontSize = New System.Windows.Forms.ComboBox()
        Me.btnCellColor = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkTop = New System.Windows.Forms.CheckBox()
        Me.chkBottom = New System.Windows.Forms.CheckBox()
        Me.chkLeft = New System.Windows.Forms.CheckBox()
        Me.chkRight = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cboCellBorderStyle = New System.Windows.Forms.ComboBox()
        Me.txtBorderWidth = New System.Windows.Forms.TextBox()
        Me.btnBorderColor = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnFillColor = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.grpFormatCells = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHiddenColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomizeReportStructure = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomizeReportGrouping = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcludeFractionInAllCoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sprResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprResult_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTransactionDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTransactionDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOtherClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOtherClient_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSalaryIncrementDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSalaryIncrementDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlEmployeeConditions.SuspendLayout()
        Me.pnlTransferCondition.SuspendLayout()
        Me.pnlDeducteeCondition.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpCustomSetting.SuspendLayout()
        Me.grpPrintSetting.SuspendLayout()
        Me.grpReportSettings.SuspendLayout()
        Me.grpReportGroupingCriteria.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.grpFormatCells.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lblReportHeading)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 60)
        Me.Panel1.TabIndex = 0
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Location = New System.Drawing.Point(8, 8)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(600, 20)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(614, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 27)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'lblReportHeading
        '
        Me.lblReportHeading.Location = New System.Drawing.Point(8, 41)
        Me.lblReportHeading.Name = "lblReportHeading"
        Me.lblReportHeading.Size = New System.Drawing.Size(600, 20)
        '
        'TreeView1
        '
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Employee", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Branch Wise"), New System.Windows.Forms.TreeNode("Department Wise"), New System.Windows.Forms.TreeNode("Designation Wise"), New System.Windows.Forms.TreeNode("Class Level Wise"), New System.Windows.Forms.TreeNode("City Wise"), New System.Windows.Forms.TreeNode("State Wise"), New System.Windows.Forms.TreeNode("With Their Current Pay Scale"), New System.Windows.Forms.TreeNode("Organisation Wise"), New System.Windows.Forms.TreeNode("Staff Position With Total Pay"), New System.Windows.Forms.TreeNode("Employees Joined From Other Employer"), New System.Windows.Forms.TreeNode("Employees Joined Between The Period"), New System.Windows.Forms.TreeNode("Employees Left Between The Period"), New System.Windows.Forms.TreeNode("Employees who got transfer to other Branch"), New System.Windows.Forms.TreeNode("Salary Projection Report"), New System.Windows.Forms.TreeNode("Monthly Payment details of current F.Y."), New System.Windows.Forms.TreeNode("Residential Area Wise"), New System.Windows.Forms.TreeNode("Yearly Salary Summary"), New System.Windows.Forms.TreeNode("Employeewise TDS Report"), New System.Windows.Forms.TreeNode("Employee Service Book"), New System.Windows.Forms.TreeNode("Shift Details Of Employee"), New System.Windows.Forms.TreeNode("Employee Investment Declaration Report"), New System.Windows.Forms.TreeNode("Employee Wise Loan Summary Report"), New System.Windows.Forms.TreeNode("Qualification Wise")}), New System.Windows.Forms.TreeNode("Transfer Details", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Branch Transfer Report"), New System.Windows.Forms.TreeNode("Department Transfer Report"), New System.Windows.Forms.TreeNode("Designation Transfer Report"), New System.Windows.Forms.TreeNode("Class Level Transfer Report")}), New System.Windows.Forms.TreeNode("Deductee", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Group Wise"), New System.Windows.Forms.TreeNode("City Wise"), New System.Windows.Forms.TreeNode("Work Status Wise"), New System.Windows.Forms.TreeNode("FY Wise Transaction Details"), New System.Windows.Forms.TreeNode("Deductee Wise For Any Period")}), New System.Windows.Forms.TreeNode("Purchaser", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Group Wise"), New System.Windows.Forms.TreeNode("City Wise"), New System.Windows.Forms.TreeNode("Work Status Wise"), New System.Windows.Forms.TreeNode("FY Wise Transaction Details"), New System.Windows.Forms.TreeNode("Purchaser Wise For Any Period")}), New System.Windows.Forms.TreeNode("Client", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Group Wise"), New System.Windows.Forms.TreeNode("City Wise"), New System.Windows.Forms.TreeNode("Work Status Wise")})})
        Me.TreeView1.Location = New System.Drawing.Point(8, 68)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(250, 600)
        Me.TreeView1.TabIndex = 2
        Me.TreeView1.HideSelection = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.butPrintSetting)
        Me.Panel2.Controls.Add(Me.btnExport1)
        Me.Panel2.Controls.Add(Me.butExportII)
        Me.Panel2.Controls.Add(Me.btnCustomizeReportStructure)
        Me.Panel2.Controls.Add(Me.btnFormat)
        Me.Panel2.Location = New System.Drawing.Point(266, 68)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(730, 35)
        Me.Panel2.TabIndex = 3
        '
        'cboBranch
        '
        Me.cboBranch.Location = New System.Drawing.Point(8, 8)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(150, 21)
        Me.cboBranch.TabIndex = 4
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(164, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(70, 27)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(240, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 27)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Print"
        '
        'butPrintSetting
        '
        Me.butPrintSetting.Location = New System.Drawing.Point(316, 8)
        Me.butPrintSetting.Name = "butPrintSetting"
        Me.butPrintSetting.Size = New System.Drawing.Size(90, 27)
        Me.butPrintSetting.TabIndex = 7
        Me.butPrintSetting.Text = "Print Setting"
        '
        'btnExport1
        '
        Me.btnExport1.Location = New System.Drawing.Point(412, 8)
        Me.btnExport1.Name = "btnExport1"
        Me.btnExport1.Size = New System.Drawing.Size(70, 27)
        Me.btnExport1.TabIndex = 8
        Me.btnExport1.Text = "Export"
        '
        'butExportII
        '
        Me.butExportII.Location = New System.Drawing.Point(488, 8)
        Me.butExportII.Name = "butExportII"
        Me.butExportII.Size = New System.Drawing.Size(70, 27)
        Me.butExportII.TabIndex = 9
        Me.butExportII.Text = "Export"
        '
        'btnCustomizeReportStructure
        '
        Me.btnCustomizeReportStructure.Location = New System.Drawing.Point(564, 8)
        Me.btnCustomizeReportStructure.Name = "btnCustomizeReportStructure"
        Me.btnCustomizeReportStructure.Size = New System.Drawing.Size(80, 27)
        Me.btnCustomizeReportStructure.TabIndex = 10
        Me.btnCustomizeReportStructure.Text = "Customize"
        '
        'btnFormat
        '
        Me.btnFormat.Location = New System.Drawing.Point(650, 8)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(70, 27)
        Me.btnFormat.TabIndex = 11
        Me.btnFormat.Text = "Format"
        '
        'pnlEmployeeConditions
        '
        Me.pnlEmployeeConditions.Controls.Add(Me.lblYear)
        Me.pnlEmployeeConditions.Controls.Add(Me.cboFY)
        Me.pnlEmployeeConditions.Controls.Add(Me.lblMonth)
        Me.pnlEmployeeConditions.Controls.Add(Me.cboFYMonth)
        Me.pnlEmployeeConditions.Controls.Add(Me.chkEmployeeJoinedRange)
        Me.pnlEmployeeConditions.Controls.Add(Me.mskFromJoiningDate)
        Me.pnlEmployeeConditions.Controls.Add(Me.mskToJoiningDate)
        Me.pnlEmployeeConditions.Controls.Add(Me.lblSalMonth)
        Me.pnlEmployeeConditions.Controls.Add(Me.cboSalaryMonth)
        Me.pnlEmployeeConditions.Controls.Add(Me.lblEmployeeName)
        Me.pnlEmployeeConditions.Controls.Add(Me.cboEmployeeList)
        Me.pnlEmployeeConditions.Location = New System.Drawing.Point(266, 108)
        Me.pnlEmployeeConditions.Name = "pnlEmployeeConditions"
        Me.pnlEmployeeConditions.Size = New System.Drawing.Size(730, 60)
        Me.pnlEmployeeConditions.TabIndex = 12
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(8, 8)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(50, 20)
        Me.lblYear.Text = "Year"
        '
        'cboFY
        '
        Me.cboFY.Location = New System.Drawing.Point(64, 8)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(80, 21)
        Me.cboFY.TabIndex = 13
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(150, 8)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(50, 20)
        Me.lblMonth.Text = "Month"
        '
        'cboFYMonth
        '
        Me.cboFYMonth.Location = New System.Drawing.Point(206, 8)
        Me.cboFYMonth.Name = "cboFYMonth"
        Me.cboFYMonth.Size = New System.Drawing.Size(100, 21)
        Me.cboFYMonth.TabIndex = 14
        Me.cboFYMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFYMonth.Items.AddRange(New Object() {"Whole F.Y.", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
        '
        'chkEmployeeJoinedRange
        '
        Me.chkEmployeeJoinedRange.Location = New System.Drawing.Point(312, 8)
        Me.chkEmployeeJoinedRange.Name = "chkEmployeeJoinedRange"
        Me.chkEmployeeJoinedRange.Size = New System.Drawing.Size(80, 20)
        Me.chkEmployeeJoinedRange.TabIndex = 15
        Me.chkEmployeeJoinedRange.Text = "Between"
        '
        'mskFromJoiningDate
        '
        Me.mskFromJoiningDate.Location = New System.Drawing.Point(398, 8)
        Me.mskFromJoiningDate.Name = "mskFromJoiningDate"
        Me.mskFromJoiningDate.Size = New System.Drawing.Size(80, 21)
        Me.mskFromJoiningDate.TabIndex = 16
        Me.mskFromJoiningDate.Mask = "00/00/0000"
        '
        'mskToJoiningDate
        '
        Me.mskToJoiningDate.Location = New System.Drawing.Point(484, 8)
        Me.mskToJoiningDate.Name = "mskToJoiningDate"
        Me.mskToJoiningDate.Size = New System.Drawing.Size(80, 21)
        Me.mskToJoiningDate.TabIndex = 17
        Me.mskToJoiningDate.Mask = "00/00/0000"
        '
        'lblSalMonth
        '
        Me.lblSalMonth.Location = New System.Drawing.Point(570, 8)
        Me.lblSalMonth.Name = "lblSalMonth"
        Me.lblSalMonth.Size = New System.Drawing.Size(80, 20)
        Me.lblSalMonth.Text = "Salary Month"
        '
        'cboSalaryMonth
        '
        Me.cboSalaryMonth.Location = New System.Drawing.Point(8, 35)
        Me.cboSalaryMonth.Name = "cboSalaryMonth"
        Me.cboSalaryMonth.Size = New System.Drawing.Size(100, 21)
        Me.cboSalaryMonth.TabIndex = 18
        Me.cboSalaryMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.Location = New System.Drawing.Point(114, 35)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(90, 20)
        Me.lblEmployeeName.Text = "Employee Name"
        '
        'cboEmployeeList
        '
        Me.cboEmployeeList.Location = New System.Drawing.Point(210, 35)
        Me.cboEmployeeList.Name = "cboEmployeeList"
        Me.cboEmployeeList.Size = New System.Drawing.Size(200, 21)
        Me.cboEmployeeList.TabIndex = 19
        Me.cboEmployeeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'pnlTransferCondition
        '
        Me.pnlTransferCondition.Location = New System.Drawing.Point(266, 108)
        Me.pnlTransferCondition.Name = "pnlTransferCondition"
        Me.pnlTransferCondition.Size = New System.Drawing.Size(730, 60)
        Me.pnlTransferCondition.TabIndex = 20
        '
        'pnlDeducteeCondition
        '
        Me.pnlDeducteeCondition.Controls.Add(Me.lblTransFY)
        Me.pnlDeducteeCondition.Controls.Add(Me.cboTransactionFY)
        Me.pnlDeducteeCondition.Controls.Add(Me.lblPeriod)
        Me.pnlDeducteeCondition.Controls.Add(Me.cboPeriod)
        Me.pnlDeducteeCondition.Location = New System.Drawing.Point(266, 108)
        Me.pnlDeducteeCondition.Name = "pnlDeducteeCondition"
        Me.pnlDeducteeCondition.Size = New System.Drawing.Size(730, 60)
        Me.pnlDeducteeCondition.TabIndex = 21
        '
        'lblTransFY
        '
        Me.lblTransFY.Location = New System.Drawing.Point(8, 8)
        Me.lblTransFY.Name = "lblTransFY"
        Me.lblTransFY.Size = New System.Drawing.Size(50, 20)
        Me.lblTransFY.Text = "F.Y."
        '
        'cboTransactionFY
        '
        Me.cboTransactionFY.Location = New System.Drawing.Point(64, 8)
        Me.cboTransactionFY.Name = "cboTransactionFY"
        Me.cboTransactionFY.Size = New System.Drawing.Size(100, 21)
        Me.cboTransactionFY.TabIndex = 22
        Me.cboTransactionFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(170, 8)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(50, 20)
        Me.lblPeriod.Text = "Period"
        '
        'cboPeriod
        '
        Me.cboPeriod.Location = New System.Drawing.Point(226, 8)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(100, 21)
        Me.cboPeriod.TabIndex = 23
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Items.AddRange(New Object() {"Monthly", "Quarterly", "Annually"})
        '
        'chkIncludeLeftEmployee
        '
        Me.chkIncludeLeftEmployee.Location = New System.Drawing.Point(826, 156)
        Me.chkIncludeLeftEmployee.Name = "chkIncludeLeftEmployee"
        Me.chkIncludeLeftEmployee.Size = New System.Drawing.Size(170, 20)
        Me.chkIncludeLeftEmployee.TabIndex = 24
        Me.chkIncludeLeftEmployee.Text = "Include Left Employees"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.sprResult)
        Me.Panel4.Controls.Add(Me.sprDeductee)
        Me.Panel4.Controls.Add(Me.sprTransactionDetails)
        Me.Panel4.Controls.Add(Me.sprOtherClient)
        Me.Panel4.Controls.Add(Me.sprSalaryIncrementDetails)
        Me.Panel4.Location = New System.Drawing.Point(266, 176)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(730, 480)
        Me.Panel4.TabIndex = 25
        '
        'sprResult
        '
        Me.sprResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprResult_Sheet1})
        Me.sprResult.Location = New System.Drawing.Point(8, 8)
        Me.sprResult.Name = "sprResult"
        Me.sprResult.Size = New System.Drawing.Size(720, 470)
        Me.sprResult.TabIndex = 26
        Me.sprResult.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'sprDeductee
        '
        Me.sprDeductee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeductee_Sheet1})
        Me.sprDeductee.Location = New System.Drawing.Point(8, 484)
        Me.sprDeductee.Name = "sprDeductee"
        Me.sprDeductee.Size = New System.Drawing.Size(720, 470)
        Me.sprDeductee.TabIndex = 27
        Me.sprDeductee.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'sprTransactionDetails
        '
        Me.sprTransactionDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransactionDetails_Sheet1})
        Me.sprTransactionDetails.Location = New System.Drawing.Point(8, 960)
        Me.sprTransactionDetails.Name = "sprTransactionDetails"
        Me.sprTransactionDetails.Size = New System.Drawing.Size(720, 470)
        Me.sprTransactionDetails.TabIndex = 28
        Me.sprTransactionDetails.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'sprOtherClient
        '
        Me.sprOtherClient.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherClient_Sheet1})
        Me.sprOtherClient.Location = New System.Drawing.Point(8, 1436)
        Me.sprOtherClient.Name = "sprOtherClient"
        Me.sprOtherClient.Size = New System.Drawing.Size(720, 470)
        Me.sprOtherClient.TabIndex = 29
        Me.sprOtherClient.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'sprSalaryIncrementDetails
        '
        Me.sprSalaryIncrementDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSalaryIncrementDetails_Sheet1})
        Me.sprSalaryIncrementDetails.Location = New System.Drawing.Point(8, 1912)
        Me.sprSalaryIncrementDetails.Name = "sprSalaryIncrementDetails"
        Me.sprSalaryIncrementDetails.Size = New System.Drawing.Size(720, 470)
        Me.sprSalaryIncrementDetails.TabIndex = 30
        Me.sprSalaryIncrementDetails.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboPrinter)
        Me.GroupBox2.Controls.Add(Me.cboPaperSize1)
        Me.GroupBox2.Controls.Add(Me.txtPaperWidth)
        Me.GroupBox2.Controls.Add(Me.txtPaperHeight)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(400, 80)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.Text = "Paper"
        '
        'cboPrinter
        '
        Me.cboPrinter.Location = New System.Drawing.Point(8, 20)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(180, 21)
        Me.cboPrinter.TabIndex = 32
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cboPaperSize1
        '
        Me.cboPaperSize1.Location = New System.Drawing.Point(194, 20)
        Me.cboPaperSize1.Name = "cboPaperSize1"
        Me.cboPaperSize1.Size = New System.Drawing.Size(180, 21)
        Me.cboPaperSize1.TabIndex = 33
        Me.cboPaperSize1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'txtPaperWidth
        '
        Me.txtPaperWidth.Location = New System.Drawing.Point(8, 47)
        Me.txtPaperWidth.Name = "txtPaperWidth"
        Me.txtPaperWidth.Size = New System.Drawing.Size(80, 21)
        Me.txtPaperWidth.TabIndex = 34
        '
        'txtPaperHeight
        '
        Me.txtPaperHeight.Location = New System.Drawing.Point(94, 47)
        Me.txtPaperHeight.Name = "txtPaperHeight"
        Me.txtPaperHeight.Size = New System.Drawing.Size(80, 21)
        Me.txtPaperHeight.TabIndex = 35
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optPotrate)
        Me.GroupBox3.Controls.Add(Me.optLandScape)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(190, 50)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.Text = "Orientation"
        '
        'optPotrate
        '
        Me.optPotrate.Location = New System.Drawing.Point(8, 20)
        Me.optPotrate.Name = "optPotrate"
        Me.optPotrate.Size = New System.Drawing.Size(80, 20)
        Me.optPotrate.TabIndex = 37
        Me.optPotrate.Text = "Portrait"
        '
        'optLandScape
        '
        Me.optLandScape.Location = New System.Drawing.Point(94, 20)
        Me.optLandScape.Name = "optLandScape"
        Me.optLandScape.Size = New System.Drawing.Size(90, 20)
        Me.optLandScape.TabIndex = 38
        Me.optLandScape.Text = "Landscape"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtTopMargin)
        Me.GroupBox1.Location = New System.Drawing.Point(204, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 50)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.Text = "Margins"
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.Location = New System.Drawing.Point(8, 20)
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(80, 21)
        Me.txtLeftMargin.TabIndex = 40
        '
        'txtTopMargin
        '
        Me.txtTopMargin.Location = New System.Drawing.Point(94, 20)
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(80, 21)
        Me.txtTopMargin.TabIndex = 41
        '
        'grpCustomSetting
        '
        Me.grpCustomSetting.Controls.Add(Me.optAllPages)
        Me.grpCustomSetting.Controls.Add(Me.optPageRange)
        Me.grpCustomSetting.Controls.Add(Me.txtPageFrom)
        Me.grpCustomSetting.Controls.Add(Me.txtPageTo)
        Me.grpCustomSetting.Location = New System.Drawing.Point(8, 162)
        Me.grpCustomSetting.Name = "grpCustomSetting"
        Me.grpCustomSetting.Size = New System.Drawing.Size(400, 80)
        Me.grpCustomSetting.TabIndex = 42
        Me.grpCustomSetting.Text = "Pages"
        '
        'optAllPages
        '
        Me.optAllPages.Location = New System.Drawing.Point(8, 20)
        Me.optAllPages.Name = "optAllPages"
        Me.optAllPages.Size = New System.Drawing.Size(90, 20)
        Me.optAllPages.TabIndex = 43
        Me.optAllPages.Text = "All Pages"
        '
        'optPageRange
        '
        Me.optPageRange.Location = New System.Drawing.Point(104, 20)
        Me.optPageRange.Name = "optPageRange"
        Me.optPageRange.Size = New System.Drawing.Size(70, 20)
        Me.optPageRange.TabIndex = 44
        Me.optPageRange.Text = "Pages"
        '
        'txtPageFrom
        '
        Me.txtPageFrom.Location = New System.Drawing.Point(180, 20)
        Me.txtPageFrom.Name = "txtPageFrom"
        Me.txtPageFrom.Size = New System.Drawing.Size(60, 21)
        Me.txtPageFrom.TabIndex = 45
        '
        'txtPageTo
        '
        Me.txtPageTo.Location = New System.Drawing.Point(246, 20)
        Me.txtPageTo.Name = "txtPageTo"
        Me.txtPageTo.Size = New System.Drawing.Size(60, 21)
        Me.txtPageTo.TabIndex = 46
        '
        'grpPrintSetting
        '
        Me.grpPrintSetting.Controls.Add(Me.GroupBox2)
        Me.grpPrintSetting.Controls.Add(Me.GroupBox3)
        Me.grpPrintSetting.Controls.Add(Me.GroupBox1)
        Me.grpPrintSetting.Controls.Add(Me.grpCustomSetting)
        Me.grpPrintSetting.Controls.Add(Me.chkUseAutoSetting)
        Me.grpPrintSetting.Controls.Add(Me.cmdOk)
        Me.grpPrintSetting.Controls.Add(Me.btnPrintCancel)
        Me.grpPrintSetting.Location = New System.Drawing.Point(300, 150)
        Me.grpPrintSetting.Name = "grpPrintSetting"
        Me.grpPrintSetting.Size = New System.Drawing.Size(420, 300)
        Me.grpPrintSetting.TabIndex = 47
        Me.grpPrintSetting.Text = "Print Setting"
        Me.grpPrintSetting.Visible = False
        '
        'chkUseAutoSetting
        '
        Me.chkUseAutoSetting.Location = New System.Drawing.Point(8, 250)
        Me.chkUseAutoSetting.Name = "chkUseAutoSetting"
        Me.chkUseAutoSetting.Size = New System.Drawing.Size(170, 20)
        Me.chkUseAutoSetting.TabIndex = 48
        Me.chkUseAutoSetting.Text = "Use Auto Setting"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(184, 250)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(70, 27)
        Me.cmdOk.TabIndex = 49
        Me.cmdOk.Text = "OK"
        '
        'btnPrintCancel
        '
        Me.btnPrintCancel.Location = New System.Drawing.Point(260, 250)
        Me.btnPrintCancel.Name = "btnPrintCancel"
        Me.btnPrintCancel.Size = New System.Drawing.Size(70, 27)
        Me.btnPrintCancel.TabIndex = 50
        Me.btnPrintCancel.Text = "Cancel"
        '
        'grpReportSettings
        '
        Me.grpReportSettings.Controls.Add(Me.sprColumnList)
        Me.grpReportSettings.Controls.Add(Me.cboReportFont)
        Me.grpReportSettings.Controls.Add(Me.txtRowHeight)
        Me.grpReportSettings.Controls.Add(Me.btbApplyReportSettings)
        Me.grpReportSettings.Controls.Add(Me.btnExitReportSettings)
        Me.grpReportSettings.Location = New System.Drawing.Point(300, 150)
        Me.grpReportSettings.Name = "grpReportSettings"
        Me.grpReportSettings.Size = New System.Drawing.Size(420, 300)
        Me.grpReportSettings.TabIndex = 51
        Me.grpReportSettings.Text = "Report Structure"
        Me.grpReportSettings.Visible = False
        '
        'sprColumnList
        '
        Me.sprColumnList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprColumnList_Sheet1})
        Me.sprColumnList.Location = New System.Drawing.Point(8, 20)
        Me.sprColumnList.Name = "sprColumnList"
        Me.sprColumnList.Size = New System.Drawing.Size(400, 200)
        Me.sprColumnList.TabIndex = 52
        '
        'cboReportFont
        '
        Me.cboReportFont.Location = New System.Drawing.Point(8, 226)
        Me.cboReportFont.Name = "cboReportFont"
        Me.cboReportFont.Size = New System.Drawing.Size(150, 21)
        Me.cboReportFont.TabIndex = 53
        '
        'txtRowHeight
        '
        Me.txtRowHeight.Location = New System.Drawing.Point(164, 226)
        Me.txtRowHeight.Name = "txtRowHeight"
        Me.txtRowHeight.Size = New System.Drawing.Size(60, 21)
        Me.txtRowHeight.TabIndex = 54
        '
        'btbApplyReportSettings
        '
        Me.btbApplyReportSettings.Location = New System.Drawing.Point(230, 226)
        Me.btbApplyReportSettings.Name = "btbApplyReportSettings"
        Me.btbApplyReportSettings.Size = New System.Drawing.Size(80, 27)
        Me.btbApplyReportSettings.TabIndex = 55
        Me.btbApplyReportSettings.Text = "Apply"
        '
        'btnExitReportSettings
        '
        Me.btnExitReportSettings.Location = New System.Drawing.Point(316, 226)
        Me.btnExitReportSettings.Name = "btnExitReportSettings"
        Me.btnExitReportSettings.Size = New System.Drawing.Size(80, 27)
        Me.btnExitReportSettings.TabIndex = 56
        Me.btnExitReportSettings.Text = "Exit"
        '
        'grpReportGroupingCriteria
        '
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkDepartment)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkDesignation)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkClass)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkEmployementType)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkWorkingAT)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkGroup)
        Me.grpReportGroupingCriteria.Controls.Add(Me.chkPaymentMode)
        Me.grpReportGroupingCriteria.Controls.Add(Me.btnSaveG)
        Me.grpReportGroupingCriteria.Controls.Add(Me.btnCLoseGruping)
        Me.grpReportGroupingCriteria.Location = New System.Drawing.Point(300, 150)
        Me.grpReportGroupingCriteria.Name = "grpReportGroupingCriteria"
        Me.grpReportGroupingCriteria.Size = New System.Drawing.Size(420, 150)
        Me.grpReportGroupingCriteria.TabIndex = 57
        Me.grpReportGroupingCriteria.Text = "Report Grouping"
        Me.grpReportGroupingCriteria.Visible = False
        '
        'chkDepartment
        '
        Me.chkDepartment.Location = New System.Drawing.Point(8, 20)
        Me.chkDepartment.Name = "chkDepartment"
        Me.chkDepartment.Size = New System.Drawing.Size(170, 20)
        Me.chkDepartment.TabIndex = 58
        Me.chkDepartment.Text = "Department"
        '
        'chkDesignation
        '
        Me.chkDesignation.Location = New System.Drawing.Point(184, 20)
        Me.chkDesignation.Name = "chkDesignation"
        Me.chkDesignation.Size = New System.Drawing.Size(170, 20)
        Me.chkDesignation.TabIndex = 59
        Me.chkDesignation.Text = "Designation"
        '
        'chkClass
        '
        Me.chkClass.Location = New System.Drawing.Point(8, 46)
        Me.chkClass.Name = "chkClass"
        Me.chkClass.Size = New System.Drawing.Size(170, 20)
        Me.chkClass.TabIndex = 60
        Me.chkClass.Text = "Class"
        '
        'chkEmployementType
        '
        Me.chkEmployementType.Location = New System.Drawing.Point(184, 46)
        Me.chkEmployementType.Name = "chkEmployementType"
        Me.chkEmployementType.Size = New System.Drawing.Size(170, 20)
        Me.chkEmployementType.TabIndex = 61
        Me.chkEmployementType.Text = "Employement Type"
        '
        'chkWorkingAT
        '
        Me.chkWorkingAT.Location = New System.Drawing.Point(8, 72)
        Me.chkWorkingAT.Name = "chkWorkingAT"
        Me.chkWorkingAT.Size = New System.Drawing.Size(170, 20)
        Me.chkWorkingAT.TabIndex = 62
        Me.chkWorkingAT.Text = "Working AT"
        '
        'chkGroup
        '
        Me.chkGroup.Location = New System.Drawing.Point(184, 72)
        Me.chkGroup.Name = "chkGroup"
        Me.chkGroup.Size = New System.Drawing.Size(170, 20)
        Me.chkGroup.TabIndex = 63
        Me.chkGroup.Text = "Group"
        '
        'chkPaymentMode
        '
        Me.chkPaymentMode.Location = New System.Drawing.Point(8, 98)
        Me.chkPaymentMode.Name = "chkPaymentMode"
        Me.chkPaymentMode.Size = New System.Drawing.Size(170, 20)
        Me.chkPaymentMode.TabIndex = 64
        Me.chkPaymentMode.Text = "Payment Mode"
        '
        'btnSaveG
        '
        Me.btnSaveG.Location = New System.Drawing.Point(184, 98)
        Me.btnSaveG.Name = "btnSaveG"
        Me.btnSaveG.Size = New System.Drawing.Size(80, 27)
        Me.btnSaveG.TabIndex = 65
        Me.btnSaveG.Text = "Save"
        '
        'btnCLoseGruping
        '
        Me.btnCLoseGruping.Location = New System.Drawing.Point(270, 98)
        Me.btnCLoseGruping.Name = "btnCLoseGruping"
        Me.btnCLoseGruping.Size = New System.Drawing.Size(80, 27)
        Me.btnCLoseGruping.TabIndex = 66
        Me.btnCLoseGruping.Text = "Close"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboCellHorizontalAlighment)
        Me.TabPage1.Controls.Add(Me.cboCellVerticalAlignment)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(392, 160)
        Me.TabPage1.TabIndex = 67
        Me.TabPage1.Text = "Alignment"
        '
        'cboCellHorizontalAlighment
        '
        Me.cboCellHorizontalAlighment.Location = New System.Drawing.Point(8, 8)
        Me.cboCellHorizontalAlighment.Name = "cboCellHorizontalAlighment"
        Me.cboCellHorizontalAlighment.Size = New System.Drawing.Size(150, 21)
        Me.cboCellHorizontalAlighment.TabIndex = 68
        Me.cboCellHorizontalAlighment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellHorizontalAlighment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        '
        'cboCellVerticalAlignment
        '
        Me.cboCellVerticalAlignment.Location = New System.Drawing.Point(164, 8)
        Me.cboCellVerticalAlignment.Name = "cboCellVerticalAlignment"
        Me.cboCellVerticalAlignment.Size = New System.Drawing.Size(150, 21)
        Me.cboCellVerticalAlignment.TabIndex = 69
        Me.cboCellVerticalAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellVerticalAlignment.Items.AddRange(New Object() {"Top", "Center", "Bottom"})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cboCellFont)
        Me.TabPage2.Controls.Add(Me.cboCellStyle)
        Me.TabPage2.Controls.Add(Me.cboCellFontSize)
        Me.TabPage2.Controls.Add(Me.btnCellColor)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(392, 160)
        Me.TabPage2.TabIndex = 70
        Me.TabPage2.Text = "Font"
        '
        'cboCellFont
        '
        Me.cboCellFont.Location = New System.Drawing.Point(8, 8)
        Me.cboCellFont.Name = "cboCellFont"
        Me.cboCellFont.Size = New System.Drawing.Size(150, 21)
        Me.cboCellFont.TabIndex = 71
        Me.cboCellFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cboCellStyle
        '
        Me.cboCellStyle.Location = New System.Drawing.Point(164, 8)
        Me.cboCellStyle.Name = "cboCellStyle"
        Me.cboCellStyle.Size = New System.Drawing.Size(150, 21)
        Me.cboCellStyle.TabIndex = 72
        Me.cboCellStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellStyle.Items.AddRange(New Object() {"Regular", "Bold", "Italic", "Bold Italic", "Underline"})
        '
        'cboCellFontSize
        '
        Me.cboCellFontSize.Location = New System.Drawing.Point(320, 8)
        Me.cboCellFontSize.Name = "cboCellFontSize"
        Me.cboCellFontSize.Size = New System.Drawing.Size(60, 21)
        Me.cboCellFontSize.TabIndex = 73
        Me.cboCellFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16"})
        '
        'btnCellColor
        '
        Me.btnCellColor.Location = New System.Drawing.Point(8, 35)
        Me.btnCellColor.Name = "btnCellColor"
        Me.btnCellColor.Size = New System.Drawing.Size(70, 27)
        Me.btnCellColor.TabIndex = 74
        Me.btnCellColor.Text = "Color"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkTop)
        Me.GroupBox4.Controls.Add(Me.chkBottom)
        Me.GroupBox4.Controls.Add(Me.chkLeft)
        Me.GroupBox4.Controls.Add(Me.chkRight)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(376, 50)
        Me.GroupBox4.TabIndex = 75
        '
        'chkTop
        '
        Me.chkTop.Location = New System.Drawing.Point(8, 20)
        Me.chkTop.Name = "chkTop"
        Me.chkTop.Size = New System.Drawing.Size(60, 20)
        Me.chkTop.TabIndex = 76
        Me.chkTop.Text = "Top"
        '
        'chkBottom
        '
        Me.chkBottom.Location = New System.Drawing.Point(74, 20)
        Me.chkBottom.Name = "chkBottom"
        Me.chkBottom.Size = New System.Drawing.Size(70, 20)
        Me.chkBottom.TabIndex = 77
        Me.chkBottom.Text = "Bottom"
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(150, 20)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(60, 20)
        Me.chkLeft.TabIndex = 78
        Me.chkLeft.Text = "Left"
        '
        'chkRight
        '
        Me.chkRight.Location = New System.Drawing.Point(216, 20)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.Size = New System.Drawing.Size(60, 20)
        Me.chkRight.TabIndex = 79
        Me.chkRight.Text = "Right"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.cboCellBorderStyle)
        Me.TabPage3.Controls.Add(Me.txtBorderWidth)
        Me.TabPage3.Controls.Add(Me.btnBorderColor)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(392, 160)
        Me.TabPage3.TabIndex = 80
        Me.TabPage3.Text = "Border"
        '
        'cboCellBorderStyle
        '
        Me.cboCellBorderStyle.Location = New System.Drawing.Point(8, 66)
        Me.cboCellBorderStyle.Name = "cboCellBorderStyle"
        Me.cboCellBorderStyle.Size = New System.Drawing.Size(150, 21)
        Me.cboCellBorderStyle.TabIndex = 81
        Me.cboCellBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellBorderStyle.Items.AddRange(New Object() {"None", "Line"})
        '
        'txtBorderWidth
        '
        Me.txtBorderWidth.Location = New System.Drawing.Point(164, 66)
        Me.txtBorderWidth.Name = "txtBorderWidth"
        Me.txtBorderWidth.Size = New System.Drawing.Size(50, 21)
        Me.txtBorderWidth.TabIndex = 82
        '
        'btnBorderColor
        '
        Me.btnBorderColor.Location = New System.Drawing.Point(220, 66)
        Me.btnBorderColor.Name = "btnBorderColor"
        Me.btnBorderColor.Size = New System.Drawing.Size(70, 27)
        Me.btnBorderColor.TabIndex = 83
        Me.btnBorderColor.Text = "Color"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnFillColor)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(392, 160)
        Me.TabPage4.TabIndex = 84
        Me.TabPage4.Text = "Fill"
        '
        'btnFillColor
        '
        Me.btnFillColor.Location = New System.Drawing.Point(8, 8)
        Me.btnFillColor.Name = "btnFillColor"
        Me.btnFillColor.Size = New System.Drawing.Size(90, 27)
        Me.btnFillColor.TabIndex = 85
        Me.btnFillColor.Text = "Fill Color"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(8, 20)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(400, 190)
        Me.TabControl1.TabIndex = 86
        '
        'grpFormatCells
        '
        Me.grpFormatCells.Controls.Add(Me.TabControl1)
        Me.grpFormatCells.Controls.Add(Me.Button2)
        Me.grpFormatCells.Controls.Add(Me.Button3)
        Me.grpFormatCells.Controls.Add(Me.Button4)
        Me.grpFormatCells.Location = New System.Drawing.Point(300, 150)
        Me.grpFormatCells.Name = "grpFormatCells"
        Me.grpFormatCells.Size = New System.Drawing.Size(420, 260)
        Me.grpFormatCells.TabIndex = 87
        Me.grpFormatCells.Text = "Format Cells"
        Me.grpFormatCells.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 220)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 27)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "OK"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(84, 220)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 27)
        Me.Button3.TabIndex = 89
        Me.Button3.Text = "Cancel"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(160, 220)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 27)
        Me.Button4.TabIndex = 90
        Me.Button4.Text = "Close"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColumnToolStripMenuItem, Me.ShowHiddenColumnToolStripMenuItem, Me.RefreshReportToolStripMenuItem, Me.PreviewSheetToolStripMenuItem, Me.mnuCustomizeReportStructure, Me.mnuCustomizeReportGrouping, Me.FormatToolStripMenuItem, Me.ExcludeFractionInAllCoToolStripMenuItem})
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
        'mnuCustomizeReportStructure
        '
        Me.mnuCustomizeReportStructure.Name = "mnuCustomizeReportStructure"
        Me.mnuCustomizeReportStructure.Text = "Customize Report Structure"
        '
        'mnuCustomizeReportGrouping
        '
        Me.mnuCustomizeReportGrouping.Name = "mnuCustomizeReportGrouping"
        Me.mnuCustomizeReportGrouping.Text = "Customize Report Grouping"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'ExcludeFractionInAllCoToolStripMenuItem
        '
        Me.ExcludeFractionInAllCoToolStripMenuItem.Name = "ExcludeFractionInAllCoToolStripMenuItem"
        Me.ExcludeFractionInAllCoToolStripMenuItem.Text = "Exclude Fraction In All Columns"
        '
        'sprResult_Sheet1
        '
        Me.sprResult_Sheet1.Reset()
        Me.sprResult_Sheet1.SheetName = "Sheet1"
        Me.sprResult_Sheet1.ColumnCount = 24
        Me.sprResult_Sheet1.Columns(0).Label = "Emp ID"
        Me.sprResult_Sheet1.Columns(1).Label = "Emp Code"
        Me.sprResult_Sheet1.Columns(2).Label = "Name"
        Me.sprResult_Sheet1.Columns(3).Label = "Father Name"
        Me.sprResult_Sheet1.Columns(4).Label = "Sex"
        Me.sprResult_Sheet1.Columns(5).Label = "Branch"
        Me.sprResult_Sheet1.Columns(6).Label = "Working AT"
        Me.sprResult_Sheet1.Columns(7).Label = "Department"
        Me.sprResult_Sheet1.Columns(8).Label = "Designation"
        Me.sprResult_Sheet1.Columns(9).Label = "Class"
        Me.sprResult_Sheet1.Columns(10).Label = "DOB"
        Me.sprResult_Sheet1.Columns(11).Label = "Join Date"
        Me.sprResult_Sheet1.Columns(12).Label = "Leaving Date"
        Me.sprResult_Sheet1.Columns(13).Label = "Group"
        Me.sprResult_Sheet1.Columns(14).Label = "Address1"
        Me.sprResult_Sheet1.Columns(15).Label = "Address2"
        Me.sprResult_Sheet1.Columns(16).Label = "Address3"
        Me.sprResult_Sheet1.Columns(17).Label = "City"
        Me.sprResult_Sheet1.Columns(18).Label = "District"
        Me.sprResult_Sheet1.Columns(19).Label = "State"
        Me.sprResult_Sheet1.Columns(20).Label = "PIN Code"
        Me.sprResult_Sheet1.Columns(21).Label = "Phone No"
        Me.sprResult_Sheet1.Columns(22).Label = "Cell No"
        Me.sprResult_Sheet1.Columns(23).Label = "Employee ID"
        '
        'sprDeductee_Sheet1
        '
        Me.sprDeductee_Sheet1.Reset()
        Me.sprDeductee_Sheet1.SheetName = "Sheet1"
        Me.sprDeductee_Sheet1.ColumnCount = 18
        Me.sprDeductee_Sheet1.Columns(0).Label = "Name"
        Me.sprDeductee_Sheet1.Columns(1).Label = "PAN"
        Me.sprDeductee_Sheet1.Columns(2).Label = "Status"
        Me.sprDeductee_Sheet1.Columns(3).Label = "Contact Person"
        Me.sprDeductee_Sheet1.Columns(4).Label = "Res. Status"
        Me.sprDeductee_Sheet1.Columns(5).Label = "Group"
        Me.sprDeductee_Sheet1.Columns(6).Label = "Ward"
        Me.sprDeductee_Sheet1.Columns(7).Label = "Phone"
        Me.sprDeductee_Sheet1.Columns(8).Label = "Cell No"
        Me.sprDeductee_Sheet1.Columns(9).Label = "Address1"
        Me.sprDeductee_Sheet1.Columns(10).Label = "Address2"
        Me.sprDeductee_Sheet1.Columns(11).Label = "Address3"
        Me.sprDeductee_Sheet1.Columns(12).Label = "Address4"
        Me.sprDeductee_Sheet1.Columns(13).Label = "City"
        Me.sprDeductee_Sheet1.Columns(14).Label = "District"
        Me.sprDeductee_Sheet1.Columns(15).Label = "State"
        Me.sprDeductee_Sheet1.Columns(16).Label = "PIN"
        Me.sprDeductee_Sheet1.Columns(17).Label = "Work Status"
        '
        'sprTransactionDetails_Sheet1
        '
        Me.sprTransactionDetails_Sheet1.Reset()
        Me.sprTransactionDetails_Sheet1.SheetName = "Sheet1"
        Me.sprTransactionDetails_Sheet1.ColumnCount = 9
        '
        'sprOtherClient_Sheet1
        '
        Me.sprOtherClient_Sheet1.Reset()
        Me.sprOtherClient_Sheet1.SheetName = "Sheet1"
        '
        'sprSalaryIncrementDetails_Sheet1
        '
        Me.sprSalaryIncrementDetails_Sheet1.Reset()
        Me.sprSalaryIncrementDetails_Sheet1.SheetName = "Sheet1"
        '
        'sprColumnList_Sheet1
        '
        Me.sprColumnList_Sheet1.Reset()
        Me.sprColumnList_Sheet1.SheetName = "Sheet1"
        Me.sprColumnList_Sheet1.ColumnCount = 3
        Me.sprColumnList_Sheet1.Columns(0).Label = "Column"
        Me.sprColumnList_Sheet1.Columns(1).Label = "Visible"
        Me.sprColumnList_Sheet1.Columns(2).Label = "Width"
        '
        'frmMISReports
        '
        Me.ClientSize = New System.Drawing.Size(1004, 664)
        Me.Controls.Add(Me.grpFormatCells)
        Me.Controls.Add(Me.grpReportGroupingCriteria)
        Me.Controls.Add(Me.grpReportSettings)
        Me.Controls.Add(Me.grpPrintSetting)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlEmployeeConditions)
        Me.Controls.Add(Me.pnlTransferCondition)
        Me.Controls.Add(Me.pnlDeducteeCondition)
        Me.Controls.Add(Me.chkIncludeLeftEmployee)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "frmMISReports"
        Me.Text = "MIS Reports"
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSalaryIncrementDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSalaryIncrementDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherClient_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTransactionDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTransactionDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprResult_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpFormatCells.ResumeLayout(False)
        Me.grpFormatCells.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpReportGroupingCriteria.ResumeLayout(False)
        Me.grpReportGroupingCriteria.PerformLayout()
        Me.grpReportSettings.ResumeLayout(False)
        Me.grpReportSettings.PerformLayout()
        Me.grpPrintSetting.ResumeLayout(False)
        Me.grpPrintSetting.PerformLayout()
        Me.grpCustomSetting.ResumeLayout(False)
        Me.grpCustomSetting.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlDeducteeCondition.ResumeLayout(False)
        Me.pnlDeducteeCondition.PerformLayout()
        Me.pnlTransferCondition.ResumeLayout(False)
        Me.pnlTransferCondition.PerformLayout()
        Me.pnlEmployeeConditions.ResumeLayout(False)
        Me.pnlEmployeeConditions.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
