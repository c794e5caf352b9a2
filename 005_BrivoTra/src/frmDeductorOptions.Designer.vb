Partial Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprDefinedEmployeeLevels As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDefinedEmployeeLevels_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpCustomiseList As GroupBox
    Friend WithEvents optDeductor As RadioButton
    Friend WithEvents optDeductee As RadioButton
    Friend WithEvents optEmployee As RadioButton
    Friend WithEvents btnMoveUp As Button
    Friend WithEvents btnMoveDown As Button
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCustomiseList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents optPurchaser As RadioButton
    Friend WithEvents btnDeleteCustomiseSection As Button
    Friend WithEvents sprCustomiseList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnCabcelCustomiseList As Button
    Friend WithEvents btnSaveCustomiseList As Button
    Friend WithEvents sprCityPinList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCityPinList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents optOtherClient As RadioButton
    Friend WithEvents chkShowYtoDDetailsInPayslip As CheckBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents InsertRowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents sprBankList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBankList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprContractorDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprContractorDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents btnCustomize As Button
    Friend WithEvents cboRecruitementType As System.Windows.Forms.ComboBox
    Friend WithEvents chkDoNotShowBonusColumn As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblOtherOption As System.Windows.Forms.Label
    Friend WithEvents lblCityPin As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents grpOther As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAskEmpPwdForAttn As System.Windows.Forms.CheckBox
    Friend WithEvents txtRetiermentAge As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblEMployeeType As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblNamePrefix = New System.Windows.Forms.Label()
        Me.btnCOpyOrganosationSettings = New System.Windows.Forms.Button()
        Me.chk24HrsFormat = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysLoadEmpByCode = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cboFont = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboFontName = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.rtxtInstruction = New System.Windows.Forms.RichTextBox()
        Me.chkUseIDAsExterNalEmpID = New System.Windows.Forms.CheckBox()
        Me.chkHourlyBasisManualAttendanceRegister = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreFractionalPart = New System.Windows.Forms.CheckBox()
        Me.chkRoundAllowances = New System.Windows.Forms.CheckBox()
        Me.chkAutoLoadWeekDayOff = New System.Windows.Forms.CheckBox()
        Me.chkConsiderOvertimeinDays = New System.Windows.Forms.CheckBox()
        Me.chkUseSingleColumn = New System.Windows.Forms.CheckBox()
        Me.chkExcludeAttendance = New System.Windows.Forms.CheckBox()
        Me.chkUseEmployeewiseLeavestructure = New System.Windows.Forms.CheckBox()
        Me.chkUseMultipleInstanceAttendanceRegister = New System.Windows.Forms.CheckBox()
        Me.chkExcludeBreakTimeFromAttendance = New System.Windows.Forms.CheckBox()
        Me.chkShowLeaveSummaryInPayslip = New System.Windows.Forms.CheckBox()
        Me.chkShowAllAllAndDed = New System.Windows.Forms.CheckBox()
        Me.chkShowAdvanceSummary = New System.Windows.Forms.CheckBox()
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay = New System.Windows.Forms.CheckBox()
        Me.chkSortBrSrNo = New System.Windows.Forms.CheckBox()
        Me.chkUseCalendarYearLeaveStructure = New System.Windows.Forms.CheckBox()
        Me.chkAdjustPaidLeaveinNextYear = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cboFormulaDefinitionOption = New System.Windows.Forms.ComboBox()
        Me.lblFormulaDefinitionOption = New System.Windows.Forms.Label()
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysSendCustomizePayslip = New System.Windows.Forms.CheckBox()
        Me.chkRoundAllowanceInPayscale = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysRoundESICToNextDigit = New System.Windows.Forms.CheckBox()
        Me.chkAutoDownloadLogs = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtWorkingHour = New System.Windows.Forms.TextBox()
        Me.grpOT = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkEmailDefaultPayPassProt = New System.Windows.Forms.CheckBox()
        Me.chkHourlyAttendanceRegister = New System.Windows.Forms.CheckBox()
        Me.pnlhourlyCalculation = New System.Windows.Forms.Panel()
        Me.txtAllowableMin = New System.Windows.Forms.TextBox()
        Me.txtNoOflateCountInst = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkDoNotShowTDSDetailsINPayslip = New System.Windows.Forms.CheckBox()
        Me.cboSelectListOption = New System.Windows.Forms.ComboBox()
        Me.lstWorkStatusList = New System.Windows.Forms.ListView()
        Me.cboCustomiseOption1 = New System.Windows.Forms.ComboBox()
        Me.chkAlwaysCalculateLWF = New System.Windows.Forms.CheckBox()
        Me.sprDefinedEmployeeLevels = New FarPoint.Win.Spread.FpSpread()
        Me.sprDefinedEmployeeLevels_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpCustomiseList = New System.Windows.Forms.GroupBox()
        Me.optDeductor = New System.Windows.Forms.RadioButton()
        Me.optDeductee = New System.Windows.Forms.RadioButton()
        Me.optEmployee = New System.Windows.Forms.RadioButton()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprCustomiseList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.optPurchaser = New System.Windows.Forms.RadioButton()
        Me.btnDeleteCustomiseSection = New System.Windows.Forms.Button()
        Me.sprCustomiseList = New FarPoint.Win.Spread.FpSpread()
        Me.btnCabcelCustomiseList = New System.Windows.Forms.Button()
        Me.btnSaveCustomiseList = New System.Windows.Forms.Button()
        Me.sprCityPinList = New FarPoint.Win.Spread.FpSpread()
        Me.sprCityPinList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.optOtherClient = New System.Windows.Forms.RadioButton()
        Me.chkShowYtoDDetailsInPayslip = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprBankList = New FarPoint.Win.Spread.FpSpread()
        Me.sprBankList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprContractorDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprContractorDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCustomize = New System.Windows.Forms.Button()
        Me.cboRecruitementType = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblOtherOption = New System.Windows.Forms.Label()
        Me.lblCityPin = New System.Windows.Forms.Label()
        Me.lblBank = New System.Windows.Forms.Label()
        Me.grpOther = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkAskEmpPwdForAttn = New System.Windows.Forms.CheckBox()
        Me.txtRetiermentAge = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblEMployeeType = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPupulateDeductorAddress = New System.Windows.Forms.CheckBox()
        Me.chkComputeTDSOnEstimateBasis = New System.Windows.Forms.CheckBox()
        Me.chkGenerateEmployeeID = New System.Windows.Forms.CheckBox()
        Me.chkComputeTdsOnYtoDBasis = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEstablishmentPhNo = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddr1 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEstablishmentFaxNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkGovtEstt = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkPrivateEstt = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.sprDefinedEmpClass = New FarPoint.Win.Spread.FpSpread()
        Me.sprDefinedEmpClass_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.OptionTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.sprDesignation = New FarPoint.Win.Spread.FpSpread()
        Me.sprDesignation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip = New System.Windows.Forms.CheckBox()
        Me.txtEmployeePrefix = New System.Windows.Forms.TextBox()
        Me.chkSHowLogoinPayslip = New System.Windows.Forms.CheckBox()
        Me.chkSHowHeadOfficeNameinPayslip = New System.Windows.Forms.CheckBox()
        Me.btnLogo = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.chkHideTanBarcode = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboDefineWorkStatusList = New System.Windows.Forms.ComboBox()
        Me.btnSetColor = New System.Windows.Forms.Button()
        Me.btnUpdateStatus = New System.Windows.Forms.Button()
        Me.btnAddStatus = New System.Windows.Forms.Button()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.chkShowOvertimeColumn = New System.Windows.Forms.CheckBox()
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime = New System.Windows.Forms.CheckBox()
        Me.chkDoNotDeductTDSForAllEmployee = New System.Windows.Forms.CheckBox()
        Me.chkDoNotShowBonusColumn = New System.Windows.Forms.CheckBox()
        CType(Me.sprDefinedEmployeeLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDefinedEmployeeLevels_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomiseList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomiseList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCityPinList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCityPinList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBankList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBankList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprContractorDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprContractorDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDefinedEmpClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDefinedEmpClass_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDesignation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDesignation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.grpOT.SuspendLayout()
        Me.pnlhourlyCalculation.SuspendLayout()
        Me.grpCustomiseList.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpOther.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNamePrefix
        '
        Me.lblNamePrefix.Location = New System.Drawing.Point(8, 8)
        Me.lblNamePrefix.Name = "lblNamePrefix"
        Me.lblNamePrefix.Size = New System.Drawing.Size(120, 20)
        Me.lblNamePrefix.Text = "Name Prefix"
        '
        'btnCOpyOrganosationSettings
        '
        Me.btnCOpyOrganosationSettings.Location = New System.Drawing.Point(134, 8)
        Me.btnCOpyOrganosationSettings.Name = "btnCOpyOrganosationSettings"
        Me.btnCOpyOrganosationSettings.Size = New System.Drawing.Size(110, 27)
        Me.btnCOpyOrganosationSettings.TabIndex = 1
        Me.btnCOpyOrganosationSettings.Text = "C Opy Organosation Settings"
        '
        'chk24HrsFormat
        '
        Me.chk24HrsFormat.Location = New System.Drawing.Point(250, 8)
        Me.chk24HrsFormat.Name = "chk24HrsFormat"
        Me.chk24HrsFormat.Size = New System.Drawing.Size(170, 20)
        Me.chk24HrsFormat.TabIndex = 2
        Me.chk24HrsFormat.Text = "24 Hrs Format"
        '
        'chkAlwaysLoadEmpByCode
        '
        Me.chkAlwaysLoadEmpByCode.Location = New System.Drawing.Point(426, 8)
        Me.chkAlwaysLoadEmpByCode.Name = "chkAlwaysLoadEmpByCode"
        Me.chkAlwaysLoadEmpByCode.Size = New System.Drawing.Size(170, 20)
        Me.chkAlwaysLoadEmpByCode.TabIndex = 3
        Me.chkAlwaysLoadEmpByCode.Text = "Always Load Emp By Code"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(602, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cboFont)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.cboFontName)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.rtxtInstruction)
        Me.GroupBox6.Controls.Add(Me.chkUseIDAsExterNalEmpID)
        Me.GroupBox6.Controls.Add(Me.chkHourlyBasisManualAttendanceRegister)
        Me.GroupBox6.Controls.Add(Me.chkIgnoreFractionalPart)
        Me.GroupBox6.Controls.Add(Me.chkRoundAllowances)
        Me.GroupBox6.Controls.Add(Me.chkAutoLoadWeekDayOff)
        Me.GroupBox6.Controls.Add(Me.chkConsiderOvertimeinDays)
        Me.GroupBox6.Controls.Add(Me.chkUseSingleColumn)
        Me.GroupBox6.Controls.Add(Me.chkExcludeAttendance)
        Me.GroupBox6.Controls.Add(Me.chkUseEmployeewiseLeavestructure)
        Me.GroupBox6.Controls.Add(Me.chkUseMultipleInstanceAttendanceRegister)
        Me.GroupBox6.Controls.Add(Me.chkExcludeBreakTimeFromAttendance)
        Me.GroupBox6.Controls.Add(Me.chkShowLeaveSummaryInPayslip)
        Me.GroupBox6.Controls.Add(Me.chkShowAllAllAndDed)
        Me.GroupBox6.Controls.Add(Me.chkShowAdvanceSummary)
        Me.GroupBox6.Controls.Add(Me.chkConsiderLeaveDeductionAsPerLastMonthPay)
        Me.GroupBox6.Controls.Add(Me.chkSortBrSrNo)
        Me.GroupBox6.Controls.Add(Me.chkUseCalendarYearLeaveStructure)
        Me.GroupBox6.Controls.Add(Me.chkAdjustPaidLeaveinNextYear)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 41)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(468, 389)
        '
        'cboFont
        '
        Me.cboFont.Location = New System.Drawing.Point(8, 20)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(160, 21)
        Me.cboFont.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(174, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        '
        'cboFontName
        '
        Me.cboFontName.Location = New System.Drawing.Point(300, 20)
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(160, 21)
        Me.cboFontName.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        '
        'rtxtInstruction
        '
        Me.rtxtInstruction.Location = New System.Drawing.Point(134, 47)
        Me.rtxtInstruction.Name = "rtxtInstruction"
        Me.rtxtInstruction.Size = New System.Drawing.Size(320, 100)
        Me.rtxtInstruction.TabIndex = 10
        '
        'chkUseIDAsExterNalEmpID
        '
        Me.chkUseIDAsExterNalEmpID.Location = New System.Drawing.Point(8, 153)
        Me.chkUseIDAsExterNalEmpID.Name = "chkUseIDAsExterNalEmpID"
        Me.chkUseIDAsExterNalEmpID.Size = New System.Drawing.Size(170, 20)
        Me.chkUseIDAsExterNalEmpID.TabIndex = 11
        Me.chkUseIDAsExterNalEmpID.Text = "Use ID As Exter Nal Emp ID"
        '
        'chkHourlyBasisManualAttendanceRegister
        '
        Me.chkHourlyBasisManualAttendanceRegister.Location = New System.Drawing.Point(184, 153)
        Me.chkHourlyBasisManualAttendanceRegister.Name = "chkHourlyBasisManualAttendanceRegister"
        Me.chkHourlyBasisManualAttendanceRegister.Size = New System.Drawing.Size(170, 20)
        Me.chkHourlyBasisManualAttendanceRegister.TabIndex = 12
        Me.chkHourlyBasisManualAttendanceRegister.Text = "Hourly Basis Manual Attendance Register"
        '
        'chkIgnoreFractionalPart
        '
        Me.chkIgnoreFractionalPart.Location = New System.Drawing.Point(8, 179)
        Me.chkIgnoreFractionalPart.Name = "chkIgnoreFractionalPart"
        Me.chkIgnoreFractionalPart.Size = New System.Drawing.Size(170, 20)
        Me.chkIgnoreFractionalPart.TabIndex = 13
        Me.chkIgnoreFractionalPart.Text = "Ignore Fractional Part"
        '
        'chkRoundAllowances
        '
        Me.chkRoundAllowances.Location = New System.Drawing.Point(184, 179)
        Me.chkRoundAllowances.Name = "chkRoundAllowances"
        Me.chkRoundAllowances.Size = New System.Drawing.Size(170, 20)
        Me.chkRoundAllowances.TabIndex = 14
        Me.chkRoundAllowances.Text = "Round Allowances"
        '
        'chkAutoLoadWeekDayOff
        '
        Me.chkAutoLoadWeekDayOff.Location = New System.Drawing.Point(8, 205)
        Me.chkAutoLoadWeekDayOff.Name = "chkAutoLoadWeekDayOff"
        Me.chkAutoLoadWeekDayOff.Size = New System.Drawing.Size(170, 20)
        Me.chkAutoLoadWeekDayOff.TabIndex = 15
        Me.chkAutoLoadWeekDayOff.Text = "Auto Load Week Day Off"
        '
        'chkConsiderOvertimeinDays
        '
        Me.chkConsiderOvertimeinDays.Location = New System.Drawing.Point(184, 205)
        Me.chkConsiderOvertimeinDays.Name = "chkConsiderOvertimeinDays"
        Me.chkConsiderOvertimeinDays.Size = New System.Drawing.Size(170, 20)
        Me.chkConsiderOvertimeinDays.TabIndex = 16
        Me.chkConsiderOvertimeinDays.Text = "Consider Overtimein Days"
        '
        'chkUseSingleColumn
        '
        Me.chkUseSingleColumn.Location = New System.Drawing.Point(8, 231)
        Me.chkUseSingleColumn.Name = "chkUseSingleColumn"
        Me.chkUseSingleColumn.Size = New System.Drawing.Size(170, 20)
        Me.chkUseSingleColumn.TabIndex = 17
        Me.chkUseSingleColumn.Text = "Use Single Column"
        '
        'chkExcludeAttendance
        '
        Me.chkExcludeAttendance.Location = New System.Drawing.Point(184, 231)
        Me.chkExcludeAttendance.Name = "chkExcludeAttendance"
        Me.chkExcludeAttendance.Size = New System.Drawing.Size(170, 20)
        Me.chkExcludeAttendance.TabIndex = 18
        Me.chkExcludeAttendance.Text = "Exclude Attendance"
        '
        'chkUseEmployeewiseLeavestructure
        '
        Me.chkUseEmployeewiseLeavestructure.Location = New System.Drawing.Point(8, 257)
        Me.chkUseEmployeewiseLeavestructure.Name = "chkUseEmployeewiseLeavestructure"
        Me.chkUseEmployeewiseLeavestructure.Size = New System.Drawing.Size(170, 20)
        Me.chkUseEmployeewiseLeavestructure.TabIndex = 19
        Me.chkUseEmployeewiseLeavestructure.Text = "Use Employeewise Leavestructure"
        '
        'chkUseMultipleInstanceAttendanceRegister
        '
        Me.chkUseMultipleInstanceAttendanceRegister.Location = New System.Drawing.Point(184, 257)
        Me.chkUseMultipleInstanceAttendanceRegister.Name = "chkUseMultipleInstanceAttendanceRegister"
        Me.chkUseMultipleInstanceAttendanceRegister.Size = New System.Drawing.Size(170, 20)
        Me.chkUseMultipleInstanceAttendanceRegister.TabIndex = 20
        Me.chkUseMultipleInstanceAttendanceRegister.Text = "Use Multiple Instance Attendance Register"
        '
        'chkExcludeBreakTimeFromAttendance
        '
        Me.chkExcludeBreakTimeFromAttendance.Location = New System.Drawing.Point(8, 283)
        Me.chkExcludeBreakTimeFromAttendance.Name = "chkExcludeBreakTimeFromAttendance"
        Me.chkExcludeBreakTimeFromAttendance.Size = New System.Drawing.Size(170, 20)
        Me.chkExcludeBreakTimeFromAttendance.TabIndex = 21
        Me.chkExcludeBreakTimeFromAttendance.Text = "Exclude Break Time From Attendance"
        '
        'chkShowLeaveSummaryInPayslip
        '
        Me.chkShowLeaveSummaryInPayslip.Location = New System.Drawing.Point(184, 283)
        Me.chkShowLeaveSummaryInPayslip.Name = "chkShowLeaveSummaryInPayslip"
        Me.chkShowLeaveSummaryInPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkShowLeaveSummaryInPayslip.TabIndex = 22
        Me.chkShowLeaveSummaryInPayslip.Text = "Show Leave Summary In Payslip"
        '
        'chkShowAllAllAndDed
        '
        Me.chkShowAllAllAndDed.Location = New System.Drawing.Point(8, 309)
        Me.chkShowAllAllAndDed.Name = "chkShowAllAllAndDed"
        Me.chkShowAllAllAndDed.Size = New System.Drawing.Size(170, 20)
        Me.chkShowAllAllAndDed.TabIndex = 23
        Me.chkShowAllAllAndDed.Text = "Show All All And Ded"
        '
        'chkShowAdvanceSummary
        '
        Me.chkShowAdvanceSummary.Location = New System.Drawing.Point(184, 309)
        Me.chkShowAdvanceSummary.Name = "chkShowAdvanceSummary"
        Me.chkShowAdvanceSummary.Size = New System.Drawing.Size(170, 20)
        Me.chkShowAdvanceSummary.TabIndex = 24
        Me.chkShowAdvanceSummary.Text = "Show Advance Summary"
        '
        'chkConsiderLeaveDeductionAsPerLastMonthPay
        '
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay.Location = New System.Drawing.Point(8, 335)
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay.Name = "chkConsiderLeaveDeductionAsPerLastMonthPay"
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay.Size = New System.Drawing.Size(170, 20)
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay.TabIndex = 25
        Me.chkConsiderLeaveDeductionAsPerLastMonthPay.Text = "Consider Leave Deduction As Per Last Month Pay"
        '
        'chkSortBrSrNo
        '
        Me.chkSortBrSrNo.Location = New System.Drawing.Point(184, 335)
        Me.chkSortBrSrNo.Name = "chkSortBrSrNo"
        Me.chkSortBrSrNo.Size = New System.Drawing.Size(170, 20)
        Me.chkSortBrSrNo.TabIndex = 26
        Me.chkSortBrSrNo.Text = "Sort Br Sr No"
        '
        'chkUseCalendarYearLeaveStructure
        '
        Me.chkUseCalendarYearLeaveStructure.Location = New System.Drawing.Point(8, 361)
        Me.chkUseCalendarYearLeaveStructure.Name = "chkUseCalendarYearLeaveStructure"
        Me.chkUseCalendarYearLeaveStructure.Size = New System.Drawing.Size(170, 20)
        Me.chkUseCalendarYearLeaveStructure.TabIndex = 27
        Me.chkUseCalendarYearLeaveStructure.Text = "Use Calendar Year Leave Structure"
        '
        'chkAdjustPaidLeaveinNextYear
        '
        Me.chkAdjustPaidLeaveinNextYear.Location = New System.Drawing.Point(184, 361)
        Me.chkAdjustPaidLeaveinNextYear.Name = "chkAdjustPaidLeaveinNextYear"
        Me.chkAdjustPaidLeaveinNextYear.Size = New System.Drawing.Size(170, 20)
        Me.chkAdjustPaidLeaveinNextYear.TabIndex = 28
        Me.chkAdjustPaidLeaveinNextYear.Text = "Adjust Paid Leavein Next Year"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Location = New System.Drawing.Point(482, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(136, 48)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 20)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Location = New System.Drawing.Point(624, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(136, 48)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Location = New System.Drawing.Point(766, 41)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(136, 48)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 20)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Location = New System.Drawing.Point(8, 436)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(136, 48)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cboFormulaDefinitionOption)
        Me.Panel6.Controls.Add(Me.lblFormulaDefinitionOption)
        Me.Panel6.Controls.Add(Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD)
        Me.Panel6.Controls.Add(Me.chkAlwaysSendCustomizePayslip)
        Me.Panel6.Controls.Add(Me.chkRoundAllowanceInPayscale)
        Me.Panel6.Controls.Add(Me.chkAlwaysRoundESICToNextDigit)
        Me.Panel6.Controls.Add(Me.chkAutoDownloadLogs)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.txtWorkingHour)
        Me.Panel6.Location = New System.Drawing.Point(150, 436)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(488, 116)
        '
        'cboFormulaDefinitionOption
        '
        Me.cboFormulaDefinitionOption.Location = New System.Drawing.Point(8, 8)
        Me.cboFormulaDefinitionOption.Name = "cboFormulaDefinitionOption"
        Me.cboFormulaDefinitionOption.Size = New System.Drawing.Size(160, 21)
        Me.cboFormulaDefinitionOption.TabIndex = 38
        Me.cboFormulaDefinitionOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormulaDefinitionOption.Items.AddRange(New Object() {"None", "Class", "Group", "Designation"})
        '
        'lblFormulaDefinitionOption
        '
        Me.lblFormulaDefinitionOption.Location = New System.Drawing.Point(174, 8)
        Me.lblFormulaDefinitionOption.Name = "lblFormulaDefinitionOption"
        Me.lblFormulaDefinitionOption.Size = New System.Drawing.Size(120, 20)
        Me.lblFormulaDefinitionOption.Text = "Formula Definition Option"
        '
        'chkDoNotComputeSalaryForWhomePayModeIsONHOLD
        '
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Location = New System.Drawing.Point(300, 8)
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Name = "chkDoNotComputeSalaryForWhomePayModeIsONHOLD"
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Size = New System.Drawing.Size(170, 20)
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD.TabIndex = 40
        Me.chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Text = "Do Not Compute Salary For Whome Pay Mode Is ONHOLD"
        '
        'chkAlwaysSendCustomizePayslip
        '
        Me.chkAlwaysSendCustomizePayslip.Location = New System.Drawing.Point(8, 35)
        Me.chkAlwaysSendCustomizePayslip.Name = "chkAlwaysSendCustomizePayslip"
        Me.chkAlwaysSendCustomizePayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkAlwaysSendCustomizePayslip.TabIndex = 41
        Me.chkAlwaysSendCustomizePayslip.Text = "Always Send Customize Payslip"
        '
        'chkRoundAllowanceInPayscale
        '
        Me.chkRoundAllowanceInPayscale.Location = New System.Drawing.Point(184, 35)
        Me.chkRoundAllowanceInPayscale.Name = "chkRoundAllowanceInPayscale"
        Me.chkRoundAllowanceInPayscale.Size = New System.Drawing.Size(170, 20)
        Me.chkRoundAllowanceInPayscale.TabIndex = 42
        Me.chkRoundAllowanceInPayscale.Text = "Round Allowance In Payscale"
        '
        'chkAlwaysRoundESICToNextDigit
        '
        Me.chkAlwaysRoundESICToNextDigit.Location = New System.Drawing.Point(8, 61)
        Me.chkAlwaysRoundESICToNextDigit.Name = "chkAlwaysRoundESICToNextDigit"
        Me.chkAlwaysRoundESICToNextDigit.Size = New System.Drawing.Size(170, 20)
        Me.chkAlwaysRoundESICToNextDigit.TabIndex = 43
        Me.chkAlwaysRoundESICToNextDigit.Text = "Always Round ESIC To Next Digit"
        '
        'chkAutoDownloadLogs
        '
        Me.chkAutoDownloadLogs.Location = New System.Drawing.Point(184, 61)
        Me.chkAutoDownloadLogs.Name = "chkAutoDownloadLogs"
        Me.chkAutoDownloadLogs.Size = New System.Drawing.Size(170, 20)
        Me.chkAutoDownloadLogs.TabIndex = 44
        Me.chkAutoDownloadLogs.Text = "Auto Download Logs"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(360, 61)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'txtWorkingHour
        '
        Me.txtWorkingHour.Location = New System.Drawing.Point(8, 87)
        Me.txtWorkingHour.Name = "txtWorkingHour"
        Me.txtWorkingHour.Size = New System.Drawing.Size(160, 21)
        Me.txtWorkingHour.TabIndex = 46
        '
        'grpOT
        '
        Me.grpOT.Controls.Add(Me.Label26)
        Me.grpOT.Controls.Add(Me.chkEmailDefaultPayPassProt)
        Me.grpOT.Controls.Add(Me.chkHourlyAttendanceRegister)
        Me.grpOT.Location = New System.Drawing.Point(8, 558)
        Me.grpOT.Name = "grpOT"
        Me.grpOT.Size = New System.Drawing.Size(488, 48)
        Me.grpOT.Text = "OT"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        '
        'chkEmailDefaultPayPassProt
        '
        Me.chkEmailDefaultPayPassProt.Location = New System.Drawing.Point(134, 20)
        Me.chkEmailDefaultPayPassProt.Name = "chkEmailDefaultPayPassProt"
        Me.chkEmailDefaultPayPassProt.Size = New System.Drawing.Size(170, 20)
        Me.chkEmailDefaultPayPassProt.TabIndex = 49
        Me.chkEmailDefaultPayPassProt.Text = "Email Default Pay Pass Prot"
        '
        'chkHourlyAttendanceRegister
        '
        Me.chkHourlyAttendanceRegister.Location = New System.Drawing.Point(310, 20)
        Me.chkHourlyAttendanceRegister.Name = "chkHourlyAttendanceRegister"
        Me.chkHourlyAttendanceRegister.Size = New System.Drawing.Size(170, 20)
        Me.chkHourlyAttendanceRegister.TabIndex = 50
        Me.chkHourlyAttendanceRegister.Text = "Hourly Attendance Register"
        '
        'pnlhourlyCalculation
        '
        Me.pnlhourlyCalculation.Controls.Add(Me.txtAllowableMin)
        Me.pnlhourlyCalculation.Controls.Add(Me.txtNoOflateCountInst)
        Me.pnlhourlyCalculation.Controls.Add(Me.Label27)
        Me.pnlhourlyCalculation.Controls.Add(Me.Label24)
        Me.pnlhourlyCalculation.Controls.Add(Me.chkDoNotShowTDSDetailsINPayslip)
        Me.pnlhourlyCalculation.Controls.Add(Me.cboSelectListOption)
        Me.pnlhourlyCalculation.Controls.Add(Me.lstWorkStatusList)
        Me.pnlhourlyCalculation.Controls.Add(Me.cboCustomiseOption1)
        Me.pnlhourlyCalculation.Controls.Add(Me.chkAlwaysCalculateLWF)
        Me.pnlhourlyCalculation.Controls.Add(Me.sprDefinedEmployeeLevels)
        Me.pnlhourlyCalculation.Location = New System.Drawing.Point(8, 612)
        Me.pnlhourlyCalculation.Name = "pnlhourlyCalculation"
        Me.pnlhourlyCalculation.Size = New System.Drawing.Size(576, 612)
        '
        'txtAllowableMin
        '
        Me.txtAllowableMin.Location = New System.Drawing.Point(8, 8)
        Me.txtAllowableMin.Name = "txtAllowableMin"
        Me.txtAllowableMin.Size = New System.Drawing.Size(160, 21)
        Me.txtAllowableMin.TabIndex = 52
        '
        'txtNoOflateCountInst
        '
        Me.txtNoOflateCountInst.Location = New System.Drawing.Point(174, 8)
        Me.txtNoOflateCountInst.Name = "txtNoOflateCountInst"
        Me.txtNoOflateCountInst.Size = New System.Drawing.Size(160, 21)
        Me.txtNoOflateCountInst.TabIndex = 53
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(340, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 35)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        '
        'chkDoNotShowTDSDetailsINPayslip
        '
        Me.chkDoNotShowTDSDetailsINPayslip.Location = New System.Drawing.Point(134, 35)
        Me.chkDoNotShowTDSDetailsINPayslip.Name = "chkDoNotShowTDSDetailsINPayslip"
        Me.chkDoNotShowTDSDetailsINPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkDoNotShowTDSDetailsINPayslip.TabIndex = 56
        Me.chkDoNotShowTDSDetailsINPayslip.Text = "Do Not Show TDS Details IN Payslip"
        '
        'cboSelectListOption
        '
        Me.cboSelectListOption.Location = New System.Drawing.Point(310, 35)
        Me.cboSelectListOption.Name = "cboSelectListOption"
        Me.cboSelectListOption.Size = New System.Drawing.Size(160, 21)
        Me.cboSelectListOption.TabIndex = 57
        Me.cboSelectListOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectListOption.Items.AddRange(New Object() {"Employee Class", "Employee Levels / Grades", "Designations"})
        '
        'lstWorkStatusList
        '
        Me.lstWorkStatusList.Location = New System.Drawing.Point(8, 62)
        Me.lstWorkStatusList.Name = "lstWorkStatusList"
        Me.lstWorkStatusList.Size = New System.Drawing.Size(280, 340)
        Me.lstWorkStatusList.View = System.Windows.Forms.View.Details
        Me.lstWorkStatusList.FullRowSelect = True
        Me.lstWorkStatusList.HideSelection = False
        Me.lstWorkStatusList.TabIndex = 58
        '
        'cboCustomiseOption1
        '
        Me.cboCustomiseOption1.Location = New System.Drawing.Point(294, 62)
        Me.cboCustomiseOption1.Name = "cboCustomiseOption1"
        Me.cboCustomiseOption1.Size = New System.Drawing.Size(160, 21)
        Me.cboCustomiseOption1.TabIndex = 59
        '
        'chkAlwaysCalculateLWF
        '
        Me.chkAlwaysCalculateLWF.Location = New System.Drawing.Point(8, 408)
        Me.chkAlwaysCalculateLWF.Name = "chkAlwaysCalculateLWF"
        Me.chkAlwaysCalculateLWF.Size = New System.Drawing.Size(170, 20)
        Me.chkAlwaysCalculateLWF.TabIndex = 60
        Me.chkAlwaysCalculateLWF.Text = "Always Calculate LWF"
        '
        'sprDefinedEmployeeLevels
        '
        Me.sprDefinedEmployeeLevels.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDefinedEmployeeLevels_Sheet1})
        Me.sprDefinedEmployeeLevels.Location = New System.Drawing.Point(8, 434)
        Me.sprDefinedEmployeeLevels.Name = "sprDefinedEmployeeLevels"
        Me.sprDefinedEmployeeLevels.Size = New System.Drawing.Size(560, 170)
        Me.sprDefinedEmployeeLevels.TabIndex = 61
        '
        'sprDefinedEmployeeLevels_Sheet1
        '
        Me.sprDefinedEmployeeLevels_Sheet1.Reset()
        Me.sprDefinedEmployeeLevels_Sheet1.SheetName = "Sheet1"
        '
        'grpCustomiseList
        '
        Me.grpCustomiseList.Controls.Add(Me.optDeductor)
        Me.grpCustomiseList.Controls.Add(Me.optDeductee)
        Me.grpCustomiseList.Controls.Add(Me.optEmployee)
        Me.grpCustomiseList.Controls.Add(Me.btnMoveUp)
        Me.grpCustomiseList.Controls.Add(Me.btnMoveDown)
        Me.grpCustomiseList.Controls.Add(Me.FpSpread1)
        Me.grpCustomiseList.Controls.Add(Me.optPurchaser)
        Me.grpCustomiseList.Controls.Add(Me.btnDeleteCustomiseSection)
        Me.grpCustomiseList.Controls.Add(Me.sprCustomiseList)
        Me.grpCustomiseList.Controls.Add(Me.btnCabcelCustomiseList)
        Me.grpCustomiseList.Controls.Add(Me.btnSaveCustomiseList)
        Me.grpCustomiseList.Controls.Add(Me.sprCityPinList)
        Me.grpCustomiseList.Controls.Add(Me.optOtherClient)
        Me.Controls.Add(Me.chkShowYtoDDetailsInPayslip)
        Me.grpCustomiseList.Controls.Add(Me.sprBankList)
        Me.Controls.Add(Me.sprContractorDetails)
        Me.grpCustomiseList.Location = New System.Drawing.Point(8, 1230)
        Me.grpCustomiseList.Name = "grpCustomiseList"
        Me.grpCustomiseList.Size = New System.Drawing.Size(576, 1053)
        Me.grpCustomiseList.Text = "Customise List"
        '
        'optDeductor
        '
        Me.optDeductor.Location = New System.Drawing.Point(8, 20)
        Me.optDeductor.Name = "optDeductor"
        Me.optDeductor.Size = New System.Drawing.Size(170, 20)
        Me.optDeductor.TabIndex = 64
        Me.optDeductor.Text = "Deductor"
        '
        'optDeductee
        '
        Me.optDeductee.Location = New System.Drawing.Point(184, 20)
        Me.optDeductee.Name = "optDeductee"
        Me.optDeductee.Size = New System.Drawing.Size(170, 20)
        Me.optDeductee.TabIndex = 65
        Me.optDeductee.Text = "Deductee"
        '
        'optEmployee
        '
        Me.optEmployee.Location = New System.Drawing.Point(8, 46)
        Me.optEmployee.Name = "optEmployee"
        Me.optEmployee.Size = New System.Drawing.Size(170, 20)
        Me.optEmployee.TabIndex = 66
        Me.optEmployee.Text = "Employee"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(184, 46)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(110, 27)
        Me.btnMoveUp.TabIndex = 67
        Me.btnMoveUp.Text = "Move Up"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(300, 46)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(110, 27)
        Me.btnMoveDown.TabIndex = 68
        Me.btnMoveDown.Text = "Move Down"
        '
        'FpSpread1
        '
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {})
        Me.FpSpread1.Location = New System.Drawing.Point(8, 79)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Size = New System.Drawing.Size(560, 170)
        Me.FpSpread1.TabIndex = 69
        '
        'sprCustomiseList_Sheet1
        '
        Me.sprCustomiseList_Sheet1.Reset()
        Me.sprCustomiseList_Sheet1.SheetName = "Sheet1"
        '
        'optPurchaser
        '
        Me.optPurchaser.Location = New System.Drawing.Point(8, 255)
        Me.optPurchaser.Name = "optPurchaser"
        Me.optPurchaser.Size = New System.Drawing.Size(170, 20)
        Me.optPurchaser.TabIndex = 71
        Me.optPurchaser.Text = "Purchaser"
        '
        'btnDeleteCustomiseSection
        '
        Me.btnDeleteCustomiseSection.Location = New System.Drawing.Point(184, 255)
        Me.btnDeleteCustomiseSection.Name = "btnDeleteCustomiseSection"
        Me.btnDeleteCustomiseSection.Size = New System.Drawing.Size(110, 27)
        Me.btnDeleteCustomiseSection.TabIndex = 72
        Me.btnDeleteCustomiseSection.Text = "Delete Customise Section"
        '
        'sprCustomiseList
        '
        Me.sprCustomiseList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomiseList_Sheet1})
        Me.sprCustomiseList.Location = New System.Drawing.Point(8, 288)
        Me.sprCustomiseList.Name = "sprCustomiseList"
        Me.sprCustomiseList.Size = New System.Drawing.Size(560, 170)
        Me.sprCustomiseList.TabIndex = 73
        '
        'btnCabcelCustomiseList
        '
        Me.btnCabcelCustomiseList.Location = New System.Drawing.Point(8, 464)
        Me.btnCabcelCustomiseList.Name = "btnCabcelCustomiseList"
        Me.btnCabcelCustomiseList.Size = New System.Drawing.Size(110, 27)
        Me.btnCabcelCustomiseList.TabIndex = 74
        Me.btnCabcelCustomiseList.Text = "Cabcel Customise List"
        '
        'btnSaveCustomiseList
        '
        Me.btnSaveCustomiseList.Location = New System.Drawing.Point(124, 464)
        Me.btnSaveCustomiseList.Name = "btnSaveCustomiseList"
        Me.btnSaveCustomiseList.Size = New System.Drawing.Size(110, 27)
        Me.btnSaveCustomiseList.TabIndex = 75
        Me.btnSaveCustomiseList.Text = "Save Customise List"
        '
        'sprCityPinList
        '
        Me.sprCityPinList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCityPinList_Sheet1})
        Me.sprCityPinList.Location = New System.Drawing.Point(8, 497)
        Me.sprCityPinList.Name = "sprCityPinList"
        Me.sprCityPinList.Size = New System.Drawing.Size(560, 170)
        Me.sprCityPinList.TabIndex = 76
        '
        'sprCityPinList_Sheet1
        '
        Me.sprCityPinList_Sheet1.Reset()
        Me.sprCityPinList_Sheet1.SheetName = "Sheet1"
        '
        'optOtherClient
        '
        Me.optOtherClient.Location = New System.Drawing.Point(8, 673)
        Me.optOtherClient.Name = "optOtherClient"
        Me.optOtherClient.Size = New System.Drawing.Size(170, 20)
        Me.optOtherClient.TabIndex = 78
        Me.optOtherClient.Text = "Other Client"
        '
        'chkShowYtoDDetailsInPayslip
        '
        Me.chkShowYtoDDetailsInPayslip.Location = New System.Drawing.Point(482, 324)
        Me.chkShowYtoDDetailsInPayslip.Name = "chkShowYtoDDetailsInPayslip"
        Me.chkShowYtoDDetailsInPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkShowYtoDDetailsInPayslip.TabIndex = 79
        Me.chkShowYtoDDetailsInPayslip.Text = "Show Yto D Details In Payslip"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowsToolStripMenuItem, Me.DToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'InsertRowsToolStripMenuItem
        '
        Me.InsertRowsToolStripMenuItem.Name = "InsertRowsToolStripMenuItem"
        Me.InsertRowsToolStripMenuItem.Text = "Insert Rows"
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Text = "D"
        '
        'sprBankList
        '
        Me.sprBankList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBankList_Sheet1})
        Me.sprBankList.Location = New System.Drawing.Point(8, 699)
        Me.sprBankList.Name = "sprBankList"
        Me.sprBankList.Size = New System.Drawing.Size(560, 170)
        Me.sprBankList.TabIndex = 83
        '
        'sprBankList_Sheet1
        '
        Me.sprBankList_Sheet1.Reset()
        Me.sprBankList_Sheet1.SheetName = "Sheet1"
        '
        'sprContractorDetails
        '
        Me.sprContractorDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprContractorDetails_Sheet1})
        Me.sprContractorDetails.Location = New System.Drawing.Point(8, 1230)
        Me.sprContractorDetails.Name = "sprContractorDetails"
        Me.sprContractorDetails.Size = New System.Drawing.Size(560, 170)
        Me.sprContractorDetails.TabIndex = 85
        '
        'sprContractorDetails_Sheet1
        '
        Me.sprContractorDetails_Sheet1.Reset()
        Me.sprContractorDetails_Sheet1.SheetName = "Sheet1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCustomize)
        Me.GroupBox3.Controls.Add(Me.cboRecruitementType)
        Me.GroupBox3.Location = New System.Drawing.Point(590, 1230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 55)
        '
        'btnCustomize
        '
        Me.btnCustomize.Location = New System.Drawing.Point(8, 20)
        Me.btnCustomize.Name = "btnCustomize"
        Me.btnCustomize.Size = New System.Drawing.Size(110, 27)
        Me.btnCustomize.TabIndex = 88
        Me.btnCustomize.Text = "Customize"
        '
        'cboRecruitementType
        '
        Me.cboRecruitementType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecruitementType.Items.AddRange(New Object() {"Agency", "Contractor"})
        Me.cboRecruitementType.Location = New System.Drawing.Point(124, 20)
        Me.cboRecruitementType.Name = "cboRecruitementType"
        Me.cboRecruitementType.Size = New System.Drawing.Size(160, 21)
        Me.cboRecruitementType.TabIndex = 89
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblOtherOption)
        Me.Panel1.Controls.Add(Me.lblCityPin)
        Me.Panel1.Controls.Add(Me.lblBank)
        Me.Panel1.Location = New System.Drawing.Point(8, 2289)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(388, 48)
        '
        'lblOtherOption
        '
        Me.lblOtherOption.Location = New System.Drawing.Point(8, 8)
        Me.lblOtherOption.Name = "lblOtherOption"
        Me.lblOtherOption.Size = New System.Drawing.Size(120, 20)
        Me.lblOtherOption.Text = "Other Option"
        '
        'lblCityPin
        '
        Me.lblCityPin.Location = New System.Drawing.Point(134, 8)
        Me.lblCityPin.Name = "lblCityPin"
        Me.lblCityPin.Size = New System.Drawing.Size(120, 20)
        Me.lblCityPin.Text = "City Pin"
        '
        'lblBank
        '
        Me.lblBank.Location = New System.Drawing.Point(260, 8)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(120, 20)
        Me.lblBank.Text = "Bank"
        '
        'grpOther
        '
        Me.grpOther.Controls.Add(Me.Label13)
        Me.grpOther.Controls.Add(Me.Label12)
        Me.grpOther.Controls.Add(Me.Label11)
        Me.grpOther.Controls.Add(Me.chkAskEmpPwdForAttn)
        Me.grpOther.Controls.Add(Me.txtRetiermentAge)
        Me.grpOther.Controls.Add(Me.Label14)
        Me.grpOther.Controls.Add(Me.Label15)
        Me.grpOther.Controls.Add(Me.lblEMployeeType)
        Me.grpOther.Controls.Add(Me.Label16)
        Me.grpOther.Location = New System.Drawing.Point(402, 2289)
        Me.grpOther.Name = "grpOther"
        Me.grpOther.Size = New System.Drawing.Size(478, 101)
        Me.grpOther.Text = "Other"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(134, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(260, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        '
        'chkAskEmpPwdForAttn
        '
        Me.chkAskEmpPwdForAttn.Location = New System.Drawing.Point(8, 46)
        Me.chkAskEmpPwdForAttn.Name = "chkAskEmpPwdForAttn"
        Me.chkAskEmpPwdForAttn.Size = New System.Drawing.Size(170, 20)
        Me.chkAskEmpPwdForAttn.TabIndex = 98
        Me.chkAskEmpPwdForAttn.Text = "Ask Emp Pwd For Attn"
        '
        'txtRetiermentAge
        '
        Me.txtRetiermentAge.Location = New System.Drawing.Point(184, 46)
        Me.txtRetiermentAge.Name = "txtRetiermentAge"
        Me.txtRetiermentAge.Size = New System.Drawing.Size(160, 21)
        Me.txtRetiermentAge.TabIndex = 99
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(350, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 73)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        '
        'lblEMployeeType
        '
        Me.lblEMployeeType.Location = New System.Drawing.Point(134, 73)
        Me.lblEMployeeType.Name = "lblEMployeeType"
        Me.lblEMployeeType.Size = New System.Drawing.Size(120, 20)
        Me.lblEMployeeType.Text = "E Mployee Type"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(260, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPupulateDeductorAddress)
        Me.GroupBox1.Controls.Add(Me.chkComputeTDSOnEstimateBasis)
        Me.GroupBox1.Controls.Add(Me.chkGenerateEmployeeID)
        Me.GroupBox1.Controls.Add(Me.chkComputeTdsOnYtoDBasis)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnOk)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 2396)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 107)
        '
        'chkPupulateDeductorAddress
        '
        Me.chkPupulateDeductorAddress.Location = New System.Drawing.Point(8, 20)
        Me.chkPupulateDeductorAddress.Name = "chkPupulateDeductorAddress"
        Me.chkPupulateDeductorAddress.Size = New System.Drawing.Size(170, 20)
        Me.chkPupulateDeductorAddress.TabIndex = 105
        Me.chkPupulateDeductorAddress.Text = "Pupulate Deductor Address"
        '
        'chkComputeTDSOnEstimateBasis
        '
        Me.chkComputeTDSOnEstimateBasis.Location = New System.Drawing.Point(184, 20)
        Me.chkComputeTDSOnEstimateBasis.Name = "chkComputeTDSOnEstimateBasis"
        Me.chkComputeTDSOnEstimateBasis.Size = New System.Drawing.Size(170, 20)
        Me.chkComputeTDSOnEstimateBasis.TabIndex = 106
        Me.chkComputeTDSOnEstimateBasis.Text = "Compute TDS On Estimate Basis"
        '
        'chkGenerateEmployeeID
        '
        Me.chkGenerateEmployeeID.Location = New System.Drawing.Point(8, 46)
        Me.chkGenerateEmployeeID.Name = "chkGenerateEmployeeID"
        Me.chkGenerateEmployeeID.Size = New System.Drawing.Size(170, 20)
        Me.chkGenerateEmployeeID.TabIndex = 107
        Me.chkGenerateEmployeeID.Text = "Generate Employee ID"
        '
        'chkComputeTdsOnYtoDBasis
        '
        Me.chkComputeTdsOnYtoDBasis.Location = New System.Drawing.Point(184, 46)
        Me.chkComputeTdsOnYtoDBasis.Name = "chkComputeTdsOnYtoDBasis"
        Me.chkComputeTdsOnYtoDBasis.Size = New System.Drawing.Size(170, 20)
        Me.chkComputeTdsOnYtoDBasis.TabIndex = 108
        Me.chkComputeTdsOnYtoDBasis.Text = "Compute Tds On Yto D Basis"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(360, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(8, 72)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(110, 27)
        Me.btnOk.TabIndex = 110
        Me.btnOk.Text = "Ok"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentPhNo)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddr2)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddr1)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentFaxNo)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Controls.Add(Me.chkGovtEstt)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.chkPrivateEstt)
        Me.GroupBox2.Location = New System.Drawing.Point(502, 2396)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(468, 162)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'txtEstablishmentPhNo
        '
        Me.txtEstablishmentPhNo.Location = New System.Drawing.Point(134, 20)
        Me.txtEstablishmentPhNo.Name = "txtEstablishmentPhNo"
        Me.txtEstablishmentPhNo.Size = New System.Drawing.Size(160, 21)
        Me.txtEstablishmentPhNo.TabIndex = 113
        '
        'txtEstablishmentAddr2
        '
        Me.txtEstablishmentAddr2.Location = New System.Drawing.Point(300, 20)
        Me.txtEstablishmentAddr2.Name = "txtEstablishmentAddr2"
        Me.txtEstablishmentAddr2.Size = New System.Drawing.Size(160, 21)
        Me.txtEstablishmentAddr2.TabIndex = 114
        '
        'txtEstablishmentAddr1
        '
        Me.txtEstablishmentAddr1.Location = New System.Drawing.Point(8, 47)
        Me.txtEstablishmentAddr1.Name = "txtEstablishmentAddr1"
        Me.txtEstablishmentAddr1.Size = New System.Drawing.Size(160, 21)
        Me.txtEstablishmentAddr1.TabIndex = 115
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.Location = New System.Drawing.Point(174, 47)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(160, 21)
        Me.txtEstablishmentName.TabIndex = 116
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(340, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'txtEstablishmentFaxNo
        '
        Me.txtEstablishmentFaxNo.Location = New System.Drawing.Point(134, 74)
        Me.txtEstablishmentFaxNo.Name = "txtEstablishmentFaxNo"
        Me.txtEstablishmentFaxNo.Size = New System.Drawing.Size(160, 21)
        Me.txtEstablishmentFaxNo.TabIndex = 119
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(300, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(134, 101)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 27)
        Me.btnCancel.TabIndex = 122
        Me.btnCancel.Text = "Cancel"
        '
        'chkGovtEstt
        '
        Me.chkGovtEstt.Location = New System.Drawing.Point(250, 101)
        Me.chkGovtEstt.Name = "chkGovtEstt"
        Me.chkGovtEstt.Size = New System.Drawing.Size(170, 20)
        Me.chkGovtEstt.TabIndex = 123
        Me.chkGovtEstt.Text = "Govt Estt"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'chkPrivateEstt
        '
        Me.chkPrivateEstt.Location = New System.Drawing.Point(134, 134)
        Me.chkPrivateEstt.Name = "chkPrivateEstt"
        Me.chkPrivateEstt.Size = New System.Drawing.Size(170, 20)
        Me.chkPrivateEstt.TabIndex = 125
        Me.chkPrivateEstt.Text = "Private Estt"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.sprDefinedEmpClass)
        Me.GroupBox7.Controls.Add(Me.txtCity)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.txtState)
        Me.GroupBox7.Controls.Add(Me.sprDesignation)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.chkSHowOtherInfoDetailsInMonthlyPayslip)
        Me.GroupBox7.Controls.Add(Me.txtEmployeePrefix)
        Me.GroupBox7.Controls.Add(Me.chkSHowLogoinPayslip)
        Me.GroupBox7.Controls.Add(Me.chkSHowHeadOfficeNameinPayslip)
        Me.GroupBox7.Controls.Add(Me.btnLogo)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 2564)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(576, 488)
        '
        'sprDefinedEmpClass
        '
        Me.sprDefinedEmpClass.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDefinedEmpClass_Sheet1})
        Me.sprDefinedEmpClass.Location = New System.Drawing.Point(8, 20)
        Me.sprDefinedEmpClass.Name = "sprDefinedEmpClass"
        Me.sprDefinedEmpClass.Size = New System.Drawing.Size(560, 170)
        Me.sprDefinedEmpClass.TabIndex = 127
        '
        'sprDefinedEmpClass_Sheet1
        '
        Me.sprDefinedEmpClass_Sheet1.Reset()
        Me.sprDefinedEmpClass_Sheet1.SheetName = "Sheet1"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(8, 196)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(160, 21)
        Me.txtCity.TabIndex = 129
        '
        'OptionTooltip
        '
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(174, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(300, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(8, 223)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(160, 21)
        Me.txtState.TabIndex = 133
        '
        'sprDesignation
        '
        Me.sprDesignation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDesignation_Sheet1})
        Me.sprDesignation.Location = New System.Drawing.Point(8, 250)
        Me.sprDesignation.Name = "sprDesignation"
        Me.sprDesignation.Size = New System.Drawing.Size(560, 170)
        Me.sprDesignation.TabIndex = 134
        '
        'sprDesignation_Sheet1
        '
        Me.sprDesignation_Sheet1.Reset()
        Me.sprDesignation_Sheet1.SheetName = "Sheet1"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 426)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'chkSHowOtherInfoDetailsInMonthlyPayslip
        '
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip.Location = New System.Drawing.Point(134, 426)
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip.Name = "chkSHowOtherInfoDetailsInMonthlyPayslip"
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip.TabIndex = 137
        Me.chkSHowOtherInfoDetailsInMonthlyPayslip.Text = "S How Other Info Details In Monthly Payslip"
        '
        'txtEmployeePrefix
        '
        Me.txtEmployeePrefix.Location = New System.Drawing.Point(310, 426)
        Me.txtEmployeePrefix.Name = "txtEmployeePrefix"
        Me.txtEmployeePrefix.Size = New System.Drawing.Size(160, 21)
        Me.txtEmployeePrefix.TabIndex = 138
        '
        'chkSHowLogoinPayslip
        '
        Me.chkSHowLogoinPayslip.Location = New System.Drawing.Point(8, 453)
        Me.chkSHowLogoinPayslip.Name = "chkSHowLogoinPayslip"
        Me.chkSHowLogoinPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkSHowLogoinPayslip.TabIndex = 139
        Me.chkSHowLogoinPayslip.Text = "S How Logoin Payslip"
        '
        'chkSHowHeadOfficeNameinPayslip
        '
        Me.chkSHowHeadOfficeNameinPayslip.Location = New System.Drawing.Point(184, 453)
        Me.chkSHowHeadOfficeNameinPayslip.Name = "chkSHowHeadOfficeNameinPayslip"
        Me.chkSHowHeadOfficeNameinPayslip.Size = New System.Drawing.Size(170, 20)
        Me.chkSHowHeadOfficeNameinPayslip.TabIndex = 140
        Me.chkSHowHeadOfficeNameinPayslip.Text = "S How Head Office Namein Payslip"
        '
        'btnLogo
        '
        Me.btnLogo.Location = New System.Drawing.Point(360, 453)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(110, 27)
        Me.btnLogo.TabIndex = 141
        Me.btnLogo.Text = "Logo"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.picLogo)
        Me.GroupBox4.Controls.Add(Me.chkHideTanBarcode)
        Me.GroupBox4.Location = New System.Drawing.Point(590, 2564)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 76)
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(8, 20)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(48, 48)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'chkHideTanBarcode
        '
        Me.chkHideTanBarcode.Location = New System.Drawing.Point(62, 20)
        Me.chkHideTanBarcode.Name = "chkHideTanBarcode"
        Me.chkHideTanBarcode.Size = New System.Drawing.Size(170, 20)
        Me.chkHideTanBarcode.TabIndex = 144
        Me.chkHideTanBarcode.Text = "Hide Tan Barcode"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboDefineWorkStatusList)
        Me.GroupBox5.Controls.Add(Me.btnSetColor)
        Me.GroupBox5.Controls.Add(Me.btnUpdateStatus)
        Me.GroupBox5.Controls.Add(Me.btnAddStatus)
        Me.GroupBox5.Controls.Add(Me.txtStatus)
        Me.GroupBox5.Controls.Add(Me.btnDelete)
        Me.GroupBox5.Controls.Add(Me.chkShowOvertimeColumn)
        Me.GroupBox5.Controls.Add(Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime)
        Me.GroupBox5.Controls.Add(Me.chkDoNotDeductTDSForAllEmployee)
        Me.GroupBox5.Controls.Add(Me.chkDoNotShowBonusColumn)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 3058)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(408, 166)
        '
        'cboDefineWorkStatusList
        '
        Me.cboDefineWorkStatusList.Location = New System.Drawing.Point(8, 20)
        Me.cboDefineWorkStatusList.Name = "cboDefineWorkStatusList"
        Me.cboDefineWorkStatusList.Size = New System.Drawing.Size(160, 21)
        Me.cboDefineWorkStatusList.TabIndex = 146
        '
        'btnSetColor
        '
        Me.btnSetColor.Location = New System.Drawing.Point(174, 20)
        Me.btnSetColor.Name = "btnSetColor"
        Me.btnSetColor.Size = New System.Drawing.Size(110, 27)
        Me.btnSetColor.TabIndex = 147
        Me.btnSetColor.Text = "Set Color"
        '
        'btnUpdateStatus
        '
        Me.btnUpdateStatus.Location = New System.Drawing.Point(290, 20)
        Me.btnUpdateStatus.Name = "btnUpdateStatus"
        Me.btnUpdateStatus.Size = New System.Drawing.Size(110, 27)
        Me.btnUpdateStatus.TabIndex = 148
        Me.btnUpdateStatus.Text = "Update Status"
        '
        'btnAddStatus
        '
        Me.btnAddStatus.Location = New System.Drawing.Point(8, 53)
        Me.btnAddStatus.Name = "btnAddStatus"
        Me.btnAddStatus.Size = New System.Drawing.Size(110, 27)
        Me.btnAddStatus.TabIndex = 149
        Me.btnAddStatus.Text = "Add Status"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(124, 53)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(160, 21)
        Me.txtStatus.TabIndex = 150
        '
        'ColorDialog1
        '
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(290, 53)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(110, 27)
        Me.btnDelete.TabIndex = 152
        Me.btnDelete.Text = "Delete"
        '
        'chkShowOvertimeColumn
        '
        Me.chkShowOvertimeColumn.Location = New System.Drawing.Point(8, 86)
        Me.chkShowOvertimeColumn.Name = "chkShowOvertimeColumn"
        Me.chkShowOvertimeColumn.Size = New System.Drawing.Size(170, 20)
        Me.chkShowOvertimeColumn.TabIndex = 153
        Me.chkShowOvertimeColumn.Text = "Show Overtime Column"
        '
        'chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime
        '
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Location = New System.Drawing.Point(184, 86)
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Name = "chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime"
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Size = New System.Drawing.Size(170, 20)
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.TabIndex = 154
        Me.chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Text = "Consider In Time As Shift IN Time For Working Hour If Empoyee Come Before Shift Time"
        '
        'chkDoNotDeductTDSForAllEmployee
        '
        Me.chkDoNotDeductTDSForAllEmployee.Location = New System.Drawing.Point(8, 112)
        Me.chkDoNotDeductTDSForAllEmployee.Name = "chkDoNotDeductTDSForAllEmployee"
        Me.chkDoNotDeductTDSForAllEmployee.Size = New System.Drawing.Size(170, 20)
        Me.chkDoNotDeductTDSForAllEmployee.TabIndex = 155
        Me.chkDoNotDeductTDSForAllEmployee.Text = "Do Not Deduct TDS For All Employee"
        '
        'chkDoNotShowBonusColumn
        '
        Me.chkDoNotShowBonusColumn.Location = New System.Drawing.Point(8, 138)
        Me.chkDoNotShowBonusColumn.Name = "chkDoNotShowBonusColumn"
        Me.chkDoNotShowBonusColumn.Size = New System.Drawing.Size(390, 20)
        Me.chkDoNotShowBonusColumn.TabIndex = 156
        Me.chkDoNotShowBonusColumn.Text = "Do Not Show Bonus Column in Payment Details (Bonus Sheet)"
        '
        'frmDeductorOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 3206)
        Me.Controls.Add(Me.lblNamePrefix)
        Me.Controls.Add(Me.btnCOpyOrganosationSettings)
        Me.Controls.Add(Me.chk24HrsFormat)
        Me.Controls.Add(Me.chkAlwaysLoadEmpByCode)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.grpOT)
        Me.Controls.Add(Me.pnlhourlyCalculation)
        Me.Controls.Add(Me.grpCustomiseList)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpOther)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.AutoScroll = True
        Me.Name = "frmDeductorOptions"
        Me.Text = "Deductor Options"
        CType(Me.sprDesignation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDesignation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDefinedEmpClass_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDefinedEmpClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprContractorDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprContractorDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBankList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBankList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCityPinList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCityPinList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomiseList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomiseList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDefinedEmployeeLevels_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDefinedEmployeeLevels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpOther.ResumeLayout(False)
        Me.grpOther.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpCustomiseList.ResumeLayout(False)
        Me.grpCustomiseList.PerformLayout()
        Me.pnlhourlyCalculation.ResumeLayout(False)
        Me.pnlhourlyCalculation.PerformLayout()
        Me.grpOT.ResumeLayout(False)
        Me.grpOT.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
