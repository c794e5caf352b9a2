Partial Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxProMainForm))
		Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.Separator = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.sllblUserName = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lblLoginTime = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lblLicenseUsedID = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lnl1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lnl2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuOrganisation = New System.Windows.Forms.ToolStripMenuItem()
		Me.OrganisationDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OrganisationMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OrganisationSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.PTRegDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TDSAuthorityDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SalaryStructToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HolidayControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ShiftControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ShiftRotattionCOntrolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeewiseLeaveStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeesFullFinalSettlementStatementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeSalaryVoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeWiseAttendanceRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuDeductee = New System.Windows.Forms.ToolStripMenuItem()
		Me.DeducteeDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MasterDataTemplatesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeWiseLeaveStructureTemplateToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
		Me.LetterFormatsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.SendMailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExploreApplicationFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
		Me.EmployeeManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ImportMasterDataFromExcelSheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExtendDemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuImportLicenseFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeMappingUtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
		Me.ServerSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SQLServerUserManagementToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.UserManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MailSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuPayslipSettings = New System.Windows.Forms.ToolStripMenuItem()
		Me.SetThemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
		Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
		Me.TechnicalSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AboutTaxProEnterPrizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.menuModules = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuAttendance = New System.Windows.Forms.ToolStripMenuItem()
		Me.AttendanceCodesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.AttendanceManagerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
		Me.DailyAttendanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.RequestApprovalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.LeaveManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AttendanceRegisterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuBiometricInterface = New System.Windows.Forms.ToolStripMenuItem()
		Me.ImportAttendanceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ManualAttendanceEntryFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.OvertimeComputationSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeewiseAttendanceSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuPayroll = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.DefineTDSDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuMonthlyPaymentDetails = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuWeeklyPaymentDetails = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuLeaveEncashment = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.PFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MonthlyChallanToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo12AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo5ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo10ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo3AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo6AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo10CToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNo19ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFAttendanceRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFEReturnNew = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFBulkFileCreation = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFEReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PFKYCDetails = New System.Windows.Forms.ToolStripMenuItem()
		Me.QuickLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ProfessionalTaxReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MAHARASHTRANewReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MAHARASHTRAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.KARNATAKAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.AndhraPradeshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Challan8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployersRegistrationFormToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ChallanToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAdditionInFamilyMembers = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAdvanceOfPayment = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEsicDeclaration = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuESICFamilyDeclaration = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAnnualFactoryInformation = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuESICEmployeeRegister = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuReturnOfDeclaration = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuReturnOfContributions = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuBonusForm = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuBonusSheet = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeTargetSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MusterRollCumWagesRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GratuityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormJToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.FormTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MenuSalaryTDS = New System.Windows.Forms.ToolStripMenuItem()
		Me.DefineTDSDetailsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.MenuHR = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeCodeGenerationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MISReportsNewToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MISReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TDSReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
		Me.TransactionLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GraphsChartsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SalaryControlStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PaySheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EmployeeControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Challan280ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Challan281ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Challan282ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CertificatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Form16FY1112ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Form16AFY1011ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.WelfareFundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
		Me.TurnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.TPEMenuStrip = New System.Windows.Forms.MenuStrip()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.lblDeductorName = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.bgUpdate = New System.ComponentModel.BackgroundWorker()
		ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
		Me.StatusStrip1.SuspendLayout()
		Me.ContextMenuStrip2.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolStripMenuItem19
		'
		ToolStripMenuItem19.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
		resources.ApplyResources(ToolStripMenuItem19, "ToolStripMenuItem19")
		ToolStripMenuItem19.ForeColor = System.Drawing.Color.Blue
		ToolStripMenuItem19.Name = "ToolStripMenuItem19"
		'
		'StatusStrip1
		'
		Me.StatusStrip1.BackColor = System.Drawing.Color.WhiteSmoke
		resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
		Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Separator, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.sllblUserName, Me.ToolStripStatusLabel1, Me.lblLoginTime, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel7, Me.lblLicenseUsedID, Me.lnl1, Me.lnl2})
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.ToolTip.SetToolTip(Me.StatusStrip1, resources.GetString("StatusStrip1.ToolTip"))
		'
		'Separator
		'
		resources.ApplyResources(Me.Separator, "Separator")
		Me.Separator.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Separator.ForeColor = System.Drawing.SystemColors.ButtonShadow
		Me.Separator.Name = "Separator"
		'
		'ToolStripStatusLabel6
		'
		resources.ApplyResources(Me.ToolStripStatusLabel6, "ToolStripStatusLabel6")
		Me.ToolStripStatusLabel6.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripStatusLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
		Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
		'
		'ToolStripStatusLabel2
		'
		resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
		Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripStatusLabel2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
		'
		'ToolStripStatusLabel3
		'
		Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
		resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
		'
		'ToolStripStatusLabel4
		'
		resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
		Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
		'
		'sllblUserName
		'
		resources.ApplyResources(Me.sllblUserName, "sllblUserName")
		Me.sllblUserName.BackColor = System.Drawing.Color.Transparent
		Me.sllblUserName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.sllblUserName.ForeColor = System.Drawing.Color.Black
		Me.sllblUserName.Name = "sllblUserName"
		Me.sllblUserName.Tag = "User Name : admin"
		'
		'ToolStripStatusLabel1
		'
		resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
		Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		'
		'lblLoginTime
		'
		resources.ApplyResources(Me.lblLoginTime, "lblLoginTime")
		Me.lblLoginTime.BackColor = System.Drawing.Color.Transparent
		Me.lblLoginTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.lblLoginTime.ForeColor = System.Drawing.Color.Black
		Me.lblLoginTime.Name = "lblLoginTime"
		Me.lblLoginTime.Tag = "User Name : admin"
		'
		'ToolStripStatusLabel5
		'
		resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
		Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
		'
		'ToolStripStatusLabel7
		'
		resources.ApplyResources(Me.ToolStripStatusLabel7, "ToolStripStatusLabel7")
		Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
		'
		'lblLicenseUsedID
		'
		Me.lblLicenseUsedID.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		resources.ApplyResources(Me.lblLicenseUsedID, "lblLicenseUsedID")
		Me.lblLicenseUsedID.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblLicenseUsedID.Name = "lblLicenseUsedID"
		'
		'lnl1
		'
		resources.ApplyResources(Me.lnl1, "lnl1")
		Me.lnl1.BackColor = System.Drawing.Color.Transparent
		Me.lnl1.ForeColor = System.Drawing.Color.Black
		Me.lnl1.IsLink = True
		Me.lnl1.Name = "lnl1"
		Me.lnl1.Tag = "User Name : admin"
		'
		'lnl2
		'
		resources.ApplyResources(Me.lnl2, "lnl2")
		Me.lnl2.BackColor = System.Drawing.Color.Transparent
		Me.lnl2.ForeColor = System.Drawing.Color.Black
		Me.lnl2.IsLink = True
		Me.lnl2.Name = "lnl2"
		Me.lnl2.Tag = "www.payrollsuite.example"
		'
		'ContextMenuStrip2
		'
		Me.ContextMenuStrip2.BackColor = System.Drawing.Color.White
		resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
		Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripMenuItem19, Me.ToolStripMenuItem2, Me.mnuOrganisation, Me.ToolStripMenuItem3, Me.MenuDeductee, Me.ToolStripSeparator1, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem11, Me.mnuSettings, Me.ToolStripMenuItem14, Me.ToolStripSeparator5, Me.menuModules, Me.MenuAttendance, Me.MenuPayroll, Me.MenuSalaryTDS, Me.MenuHR, Me.ToolStripSeparator4, Me.ToolStripMenuItem28, Me.ToolStripMenuItem13, Me.ToolStripMenuItem26, Me.ToolStripSeparator11, Me.mnuRun, Me.ToolStripMenuItem15, Me.TurnOffToolStripMenuItem})
		Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
		'
		'mnuOrganisation
		'
		Me.mnuOrganisation.BackColor = System.Drawing.Color.White
		Me.mnuOrganisation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrganisationDetailsToolStripMenuItem, Me.OrganisationMasterToolStripMenuItem})
		Me.mnuOrganisation.Name = "mnuOrganisation"
		resources.ApplyResources(Me.mnuOrganisation, "mnuOrganisation")
		'
		'OrganisationDetailsToolStripMenuItem
		'
		resources.ApplyResources(Me.OrganisationDetailsToolStripMenuItem, "OrganisationDetailsToolStripMenuItem")
		Me.OrganisationDetailsToolStripMenuItem.Name = "OrganisationDetailsToolStripMenuItem"
		'
		'OrganisationMasterToolStripMenuItem
		'
		Me.OrganisationMasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrganisationSettingsToolStripMenuItem, Me.PFToolStripMenuItem1, Me.PTRegDetailsToolStripMenuItem, Me.TDSAuthorityDetailsToolStripMenuItem, Me.SalaryStructToolStripMenuItem, Me.HolidayControlToolStripMenuItem, Me.ShiftControlToolStripMenuItem, Me.ShiftRotattionCOntrolToolStripMenuItem})
		resources.ApplyResources(Me.OrganisationMasterToolStripMenuItem, "OrganisationMasterToolStripMenuItem")
		Me.OrganisationMasterToolStripMenuItem.Name = "OrganisationMasterToolStripMenuItem"
		'
		'OrganisationSettingsToolStripMenuItem
		'
		resources.ApplyResources(Me.OrganisationSettingsToolStripMenuItem, "OrganisationSettingsToolStripMenuItem")
		Me.OrganisationSettingsToolStripMenuItem.Name = "OrganisationSettingsToolStripMenuItem"
		'
		'PFToolStripMenuItem1
		'
		resources.ApplyResources(Me.PFToolStripMenuItem1, "PFToolStripMenuItem1")
		Me.PFToolStripMenuItem1.Name = "PFToolStripMenuItem1"
		'
		'PTRegDetailsToolStripMenuItem
		'
		resources.ApplyResources(Me.PTRegDetailsToolStripMenuItem, "PTRegDetailsToolStripMenuItem")
		Me.PTRegDetailsToolStripMenuItem.Name = "PTRegDetailsToolStripMenuItem"
		'
		'TDSAuthorityDetailsToolStripMenuItem
		'
		resources.ApplyResources(Me.TDSAuthorityDetailsToolStripMenuItem, "TDSAuthorityDetailsToolStripMenuItem")
		Me.TDSAuthorityDetailsToolStripMenuItem.Name = "TDSAuthorityDetailsToolStripMenuItem"
		'
		'SalaryStructToolStripMenuItem
		'
		resources.ApplyResources(Me.SalaryStructToolStripMenuItem, "SalaryStructToolStripMenuItem")
		Me.SalaryStructToolStripMenuItem.Name = "SalaryStructToolStripMenuItem"
		'
		'HolidayControlToolStripMenuItem
		'
		resources.ApplyResources(Me.HolidayControlToolStripMenuItem, "HolidayControlToolStripMenuItem")
		Me.HolidayControlToolStripMenuItem.Name = "HolidayControlToolStripMenuItem"
		'
		'ShiftControlToolStripMenuItem
		'
		resources.ApplyResources(Me.ShiftControlToolStripMenuItem, "ShiftControlToolStripMenuItem")
		Me.ShiftControlToolStripMenuItem.Name = "ShiftControlToolStripMenuItem"
		'
		'ShiftRotattionCOntrolToolStripMenuItem
		'
		resources.ApplyResources(Me.ShiftRotattionCOntrolToolStripMenuItem, "ShiftRotattionCOntrolToolStripMenuItem")
		Me.ShiftRotattionCOntrolToolStripMenuItem.Name = "ShiftRotattionCOntrolToolStripMenuItem"
		'
		'ToolStripMenuItem3
		'
		Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.White
		Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployeeDetailsToolStripMenuItem, Me.EmployeewiseLeaveStructureToolStripMenuItem, Me.EmployeesFullFinalSettlementStatementsToolStripMenuItem, Me.EmployeeSalaryVoucherToolStripMenuItem, Me.EmployeeWiseAttendanceRegisterToolStripMenuItem})
		Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
		resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
		'
		'EmployeeDetailsToolStripMenuItem
		'
		Me.EmployeeDetailsToolStripMenuItem.Name = "EmployeeDetailsToolStripMenuItem"
		resources.ApplyResources(Me.EmployeeDetailsToolStripMenuItem, "EmployeeDetailsToolStripMenuItem")
		'
		'EmployeewiseLeaveStructureToolStripMenuItem
		'
		Me.EmployeewiseLeaveStructureToolStripMenuItem.Name = "EmployeewiseLeaveStructureToolStripMenuItem"
		resources.ApplyResources(Me.EmployeewiseLeaveStructureToolStripMenuItem, "EmployeewiseLeaveStructureToolStripMenuItem")
		'
		'EmployeesFullFinalSettlementStatementsToolStripMenuItem
		'
		Me.EmployeesFullFinalSettlementStatementsToolStripMenuItem.Name = "EmployeesFullFinalSettlementStatementsToolStripMenuItem"
		resources.ApplyResources(Me.EmployeesFullFinalSettlementStatementsToolStripMenuItem, "EmployeesFullFinalSettlementStatementsToolStripMenuItem")
		'
		'EmployeeSalaryVoucherToolStripMenuItem
		'
		Me.EmployeeSalaryVoucherToolStripMenuItem.Name = "EmployeeSalaryVoucherToolStripMenuItem"
		resources.ApplyResources(Me.EmployeeSalaryVoucherToolStripMenuItem, "EmployeeSalaryVoucherToolStripMenuItem")
		'
		'EmployeeWiseAttendanceRegisterToolStripMenuItem
		'
		Me.EmployeeWiseAttendanceRegisterToolStripMenuItem.Name = "EmployeeWiseAttendanceRegisterToolStripMenuItem"
		resources.ApplyResources(Me.EmployeeWiseAttendanceRegisterToolStripMenuItem, "EmployeeWiseAttendanceRegisterToolStripMenuItem")
		'
		'MenuDeductee
		'
		Me.MenuDeductee.BackColor = System.Drawing.Color.White
		Me.MenuDeductee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeducteeDetailsToolStripMenuItem})
		Me.MenuDeductee.Name = "MenuDeductee"
		resources.ApplyResources(Me.MenuDeductee, "MenuDeductee")
		'
		'DeducteeDetailsToolStripMenuItem
		'
		Me.DeducteeDetailsToolStripMenuItem.Name = "DeducteeDetailsToolStripMenuItem"
		resources.ApplyResources(Me.DeducteeDetailsToolStripMenuItem, "DeducteeDetailsToolStripMenuItem")
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
		'
		'ToolStripMenuItem20
		'
		Me.ToolStripMenuItem20.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
		resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
		Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
		'
		'ToolStripMenuItem21
		'
		Me.ToolStripMenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterDataTemplatesToolStripMenuItem1, Me.EmployeeWiseLeaveStructureTemplateToolStripMenuItem5})
		resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
		Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
		'
		'MasterDataTemplatesToolStripMenuItem1
		'
		resources.ApplyResources(Me.MasterDataTemplatesToolStripMenuItem1, "MasterDataTemplatesToolStripMenuItem1")
		Me.MasterDataTemplatesToolStripMenuItem1.Name = "MasterDataTemplatesToolStripMenuItem1"
		'
		'EmployeeWiseLeaveStructureTemplateToolStripMenuItem5
		'
		resources.ApplyResources(Me.EmployeeWiseLeaveStructureTemplateToolStripMenuItem5, "EmployeeWiseLeaveStructureTemplateToolStripMenuItem5")
		Me.EmployeeWiseLeaveStructureTemplateToolStripMenuItem5.Name = "EmployeeWiseLeaveStructureTemplateToolStripMenuItem5"
		'
		'ToolStripMenuItem11
		'
		Me.ToolStripMenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LetterFormatsToolStripMenuItem1, Me.SendMailToolStripMenuItem, Me.ExploreApplicationFolderToolStripMenuItem, Me.ToolStripSeparator12, Me.EmployeeManagementToolStripMenuItem, Me.ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem, Me.ImportMasterDataFromExcelSheetToolStripMenuItem1, Me.ExtendDemoToolStripMenuItem, Me.mnuImportLicenseFile, Me.EmployeeMappingUtilityToolStripMenuItem})
		resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
		Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
		'
		'LetterFormatsToolStripMenuItem1
		'
		resources.ApplyResources(Me.LetterFormatsToolStripMenuItem1, "LetterFormatsToolStripMenuItem1")
		Me.LetterFormatsToolStripMenuItem1.Name = "LetterFormatsToolStripMenuItem1"
		'
		'SendMailToolStripMenuItem
		'
		resources.ApplyResources(Me.SendMailToolStripMenuItem, "SendMailToolStripMenuItem")
		Me.SendMailToolStripMenuItem.Name = "SendMailToolStripMenuItem"
		'
		'ExploreApplicationFolderToolStripMenuItem
		'
		resources.ApplyResources(Me.ExploreApplicationFolderToolStripMenuItem, "ExploreApplicationFolderToolStripMenuItem")
		Me.ExploreApplicationFolderToolStripMenuItem.Name = "ExploreApplicationFolderToolStripMenuItem"
		'
		'ToolStripSeparator12
		'
		Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
		resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
		'
		'EmployeeManagementToolStripMenuItem
		'
		resources.ApplyResources(Me.EmployeeManagementToolStripMenuItem, "EmployeeManagementToolStripMenuItem")
		Me.EmployeeManagementToolStripMenuItem.Name = "EmployeeManagementToolStripMenuItem"
		'
		'ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem
		'
		resources.ApplyResources(Me.ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem, "ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem")
		Me.ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem.Name = "ImportMasterDataFromAnyAttendanceSystemToolStripMenuItem"
		'
		'ImportMasterDataFromExcelSheetToolStripMenuItem1
		'
		resources.ApplyResources(Me.ImportMasterDataFromExcelSheetToolStripMenuItem1, "ImportMasterDataFromExcelSheetToolStripMenuItem1")
		Me.ImportMasterDataFromExcelSheetToolStripMenuItem1.Name = "ImportMasterDataFromExcelSheetToolStripMenuItem1"
		'
		'ExtendDemoToolStripMenuItem
		'
		resources.ApplyResources(Me.ExtendDemoToolStripMenuItem, "ExtendDemoToolStripMenuItem")
		Me.ExtendDemoToolStripMenuItem.Name = "ExtendDemoToolStripMenuItem"
		'
		'mnuImportLicenseFile
		'
		resources.ApplyResources(Me.mnuImportLicenseFile, "mnuImportLicenseFile")
		Me.mnuImportLicenseFile.Name = "mnuImportLicenseFile"
		'
		'EmployeeMappingUtilityToolStripMenuItem
		'
		resources.ApplyResources(Me.EmployeeMappingUtilityToolStripMenuItem, "EmployeeMappingUtilityToolStripMenuItem")
		Me.EmployeeMappingUtilityToolStripMenuItem.Name = "EmployeeMappingUtilityToolStripMenuItem"
		'
		'mnuSettings
		'
		Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ServerSettingsToolStripMenuItem, Me.SQLServerUserManagementToolStripMenuItem1, Me.UserManagementToolStripMenuItem, Me.MasterToolStripMenuItem, Me.MailSettingsToolStripMenuItem, Me.mnuPayslipSettings, Me.SetThemeToolStripMenuItem})
		resources.ApplyResources(Me.mnuSettings, "mnuSettings")
		Me.mnuSettings.Name = "mnuSettings"
		'
		'ServerSettingsToolStripMenuItem
		'
		resources.ApplyResources(Me.ServerSettingsToolStripMenuItem, "ServerSettingsToolStripMenuItem")
		Me.ServerSettingsToolStripMenuItem.Name = "ServerSettingsToolStripMenuItem"
		'
		'SQLServerUserManagementToolStripMenuItem1
		'
		resources.ApplyResources(Me.SQLServerUserManagementToolStripMenuItem1, "SQLServerUserManagementToolStripMenuItem1")
		Me.SQLServerUserManagementToolStripMenuItem1.Name = "SQLServerUserManagementToolStripMenuItem1"
		'
		'UserManagementToolStripMenuItem
		'
		resources.ApplyResources(Me.UserManagementToolStripMenuItem, "UserManagementToolStripMenuItem")
		Me.UserManagementToolStripMenuItem.Name = "UserManagementToolStripMenuItem"
		'
		'MasterToolStripMenuItem
		'
		resources.ApplyResources(Me.MasterToolStripMenuItem, "MasterToolStripMenuItem")
		Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
		'
		'MailSettingsToolStripMenuItem
		'
		resources.ApplyResources(Me.MailSettingsToolStripMenuItem, "MailSettingsToolStripMenuItem")
		Me.MailSettingsToolStripMenuItem.Name = "MailSettingsToolStripMenuItem"
		'
		'mnuPayslipSettings
		'
		resources.ApplyResources(Me.mnuPayslipSettings, "mnuPayslipSettings")
		Me.mnuPayslipSettings.Name = "mnuPayslipSettings"
		'
		'SetThemeToolStripMenuItem
		'
		resources.ApplyResources(Me.SetThemeToolStripMenuItem, "SetThemeToolStripMenuItem")
		Me.SetThemeToolStripMenuItem.Name = "SetThemeToolStripMenuItem"
		'
		'ToolStripMenuItem14
		'
		Me.ToolStripMenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserManualToolStripMenuItem, Me.ToolStripSeparator13, Me.TechnicalSupportToolStripMenuItem, Me.AboutTaxProEnterPrizeToolStripMenuItem})
		resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
		Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
		'
		'UserManualToolStripMenuItem
		'
		Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
		resources.ApplyResources(Me.UserManualToolStripMenuItem, "UserManualToolStripMenuItem")
		'
		'ToolStripSeparator13
		'
		Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
		resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
		'
		'TechnicalSupportToolStripMenuItem
		'
		Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
		resources.ApplyResources(Me.TechnicalSupportToolStripMenuItem, "TechnicalSupportToolStripMenuItem")
		'
		'AboutGalreRenEnterPrizeToolStripMenuItem
		'
		Me.AboutTaxProEnterPrizeToolStripMenuItem.Name = "AboutGalreRenEnterPrizeToolStripMenuItem"
		resources.ApplyResources(Me.AboutTaxProEnterPrizeToolStripMenuItem, "AboutGalreRenEnterPrizeToolStripMenuItem")
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
		'
		'menuModules
		'
		Me.menuModules.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
		resources.ApplyResources(Me.menuModules, "menuModules")
		Me.menuModules.Name = "menuModules"
		'
		'MenuAttendance
		'
		Me.MenuAttendance.BackColor = System.Drawing.Color.Transparent
		Me.MenuAttendance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttendanceCodesToolStripMenuItem1, Me.AttendanceManagerToolStripMenuItem1, Me.ToolStripSeparator9, Me.DailyAttendanceToolStripMenuItem, Me.RequestApprovalToolStripMenuItem1, Me.LeaveManagementToolStripMenuItem, Me.AttendanceRegisterToolStripMenuItem1, Me.ToolStripSeparator8, Me.MenuBiometricInterface, Me.ImportAttendanceToolStripMenuItem1, Me.ManualAttendanceEntryFormToolStripMenuItem, Me.OvertimeComputationSheetToolStripMenuItem, Me.EmployeewiseAttendanceSheetToolStripMenuItem})
		resources.ApplyResources(Me.MenuAttendance, "MenuAttendance")
		Me.MenuAttendance.Name = "MenuAttendance"
		'
		'AttendanceCodesToolStripMenuItem1
		'
		resources.ApplyResources(Me.AttendanceCodesToolStripMenuItem1, "AttendanceCodesToolStripMenuItem1")
		Me.AttendanceCodesToolStripMenuItem1.Name = "AttendanceCodesToolStripMenuItem1"
		'
		'AttendanceManagerToolStripMenuItem1
		'
		resources.ApplyResources(Me.AttendanceManagerToolStripMenuItem1, "AttendanceManagerToolStripMenuItem1")
		Me.AttendanceManagerToolStripMenuItem1.Name = "AttendanceManagerToolStripMenuItem1"
		'
		'ToolStripSeparator9
		'
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
		'
		'DailyAttendanceToolStripMenuItem
		'
		resources.ApplyResources(Me.DailyAttendanceToolStripMenuItem, "DailyAttendanceToolStripMenuItem")
		Me.DailyAttendanceToolStripMenuItem.Name = "DailyAttendanceToolStripMenuItem"
		'
		'RequestApprovalToolStripMenuItem1
		'
		resources.ApplyResources(Me.RequestApprovalToolStripMenuItem1, "RequestApprovalToolStripMenuItem1")
		Me.RequestApprovalToolStripMenuItem1.Name = "RequestApprovalToolStripMenuItem1"
		'
		'LeaveManagementToolStripMenuItem
		'
		resources.ApplyResources(Me.LeaveManagementToolStripMenuItem, "LeaveManagementToolStripMenuItem")
		Me.LeaveManagementToolStripMenuItem.Name = "LeaveManagementToolStripMenuItem"
		'
		'AttendanceRegisterToolStripMenuItem1
		'
		resources.ApplyResources(Me.AttendanceRegisterToolStripMenuItem1, "AttendanceRegisterToolStripMenuItem1")
		Me.AttendanceRegisterToolStripMenuItem1.Name = "AttendanceRegisterToolStripMenuItem1"
		'
		'ToolStripSeparator8
		'
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
		'
		'MenuBiometricInterface
		'
		resources.ApplyResources(Me.MenuBiometricInterface, "MenuBiometricInterface")
		Me.MenuBiometricInterface.Name = "MenuBiometricInterface"
		'
		'ImportAttendanceToolStripMenuItem1
		'
		resources.ApplyResources(Me.ImportAttendanceToolStripMenuItem1, "ImportAttendanceToolStripMenuItem1")
		Me.ImportAttendanceToolStripMenuItem1.Name = "ImportAttendanceToolStripMenuItem1"
		'
		'ManualAttendanceEntryFormToolStripMenuItem
		'
		Me.ManualAttendanceEntryFormToolStripMenuItem.Name = "ManualAttendanceEntryFormToolStripMenuItem"
		resources.ApplyResources(Me.ManualAttendanceEntryFormToolStripMenuItem, "ManualAttendanceEntryFormToolStripMenuItem")
		'
		'OvertimeComputationSheetToolStripMenuItem
		'
		Me.OvertimeComputationSheetToolStripMenuItem.Name = "OvertimeComputationSheetToolStripMenuItem"
		resources.ApplyResources(Me.OvertimeComputationSheetToolStripMenuItem, "OvertimeComputationSheetToolStripMenuItem")
		'
		'EmployeewiseAttendanceSheetToolStripMenuItem
		'
		Me.EmployeewiseAttendanceSheetToolStripMenuItem.Name = "EmployeewiseAttendanceSheetToolStripMenuItem"
		resources.ApplyResources(Me.EmployeewiseAttendanceSheetToolStripMenuItem, "EmployeewiseAttendanceSheetToolStripMenuItem")
		'
		'MenuPayroll
		'
		Me.MenuPayroll.BackColor = System.Drawing.Color.Transparent
		Me.MenuPayroll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.DefineTDSDetailsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator3, Me.ToolStripMenuItem18, Me.ToolStripMenuItem9, Me.ToolStripSeparator10, Me.ToolStripMenuItem10, Me.mnuLeaveEncashment, Me.ToolStripSeparator7, Me.PFToolStripMenuItem, Me.PTToolStripMenuItem, Me.ToolStripMenuItem17, Me.mnuBonusForm, Me.mnuBonusSheet, Me.EmployeeTargetSheetToolStripMenuItem, Me.MusterRollCumWagesRegisterToolStripMenuItem, Me.GratuityToolStripMenuItem})
		resources.ApplyResources(Me.MenuPayroll, "MenuPayroll")
		Me.MenuPayroll.Name = "MenuPayroll"
		'
		'ToolStripMenuItem8
		'
		resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
		Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
		'
		'DefineTDSDetailsToolStripMenuItem
		'
		resources.ApplyResources(Me.DefineTDSDetailsToolStripMenuItem, "DefineTDSDetailsToolStripMenuItem")
		Me.DefineTDSDetailsToolStripMenuItem.Name = "DefineTDSDetailsToolStripMenuItem"
		'
		'ToolStripMenuItem1
		'
		resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
		'
		'ToolStripMenuItem18
		'
		resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
		Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
		'
		'ToolStripMenuItem9
		'
		Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMonthlyPaymentDetails, Me.mnuWeeklyPaymentDetails})
		resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
		Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
		'
		'mnuMonthlyPaymentDetails
		'
		resources.ApplyResources(Me.mnuMonthlyPaymentDetails, "mnuMonthlyPaymentDetails")
		Me.mnuMonthlyPaymentDetails.Name = "mnuMonthlyPaymentDetails"
		'
		'mnuWeeklyPaymentDetails
		'
		resources.ApplyResources(Me.mnuWeeklyPaymentDetails, "mnuWeeklyPaymentDetails")
		Me.mnuWeeklyPaymentDetails.Name = "mnuWeeklyPaymentDetails"
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
		'
		'ToolStripMenuItem10
		'
		resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
		Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
		'
		'mnuLeaveEncashment
		'
		Me.mnuLeaveEncashment.Name = "mnuLeaveEncashment"
		resources.ApplyResources(Me.mnuLeaveEncashment, "mnuLeaveEncashment")
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
		'
		'PFToolStripMenuItem
		'
		Me.PFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem16, Me.MonthlyChallanToolStripMenuItem1, Me.FormNo12AToolStripMenuItem1, Me.FormNo5ToolStripMenuItem1, Me.FormNo10ToolStripMenuItem1, Me.FormNo3AToolStripMenuItem1, Me.FormNo6AToolStripMenuItem1, Me.FormNo10CToolStripMenuItem1, Me.FormNo19ToolStripMenuItem1, Me.PFAttendanceRegisterToolStripMenuItem, Me.PFEReturnNew, Me.PFBulkFileCreation, Me.PFEReturnToolStripMenuItem, Me.PFKYCDetails, Me.QuickLinksToolStripMenuItem})
		resources.ApplyResources(Me.PFToolStripMenuItem, "PFToolStripMenuItem")
		Me.PFToolStripMenuItem.Name = "PFToolStripMenuItem"
		'
		'ToolStripMenuItem4
		'
		resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
		Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
		'
		'ToolStripMenuItem16
		'
		resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
		Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
		'
		'MonthlyChallanToolStripMenuItem1
		'
		resources.ApplyResources(Me.MonthlyChallanToolStripMenuItem1, "MonthlyChallanToolStripMenuItem1")
		Me.MonthlyChallanToolStripMenuItem1.Name = "MonthlyChallanToolStripMenuItem1"
		'
		'FormNo12AToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo12AToolStripMenuItem1, "FormNo12AToolStripMenuItem1")
		Me.FormNo12AToolStripMenuItem1.Name = "FormNo12AToolStripMenuItem1"
		'
		'FormNo5ToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo5ToolStripMenuItem1, "FormNo5ToolStripMenuItem1")
		Me.FormNo5ToolStripMenuItem1.Name = "FormNo5ToolStripMenuItem1"
		'
		'FormNo10ToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo10ToolStripMenuItem1, "FormNo10ToolStripMenuItem1")
		Me.FormNo10ToolStripMenuItem1.Name = "FormNo10ToolStripMenuItem1"
		'
		'FormNo3AToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo3AToolStripMenuItem1, "FormNo3AToolStripMenuItem1")
		Me.FormNo3AToolStripMenuItem1.Name = "FormNo3AToolStripMenuItem1"
		'
		'FormNo6AToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo6AToolStripMenuItem1, "FormNo6AToolStripMenuItem1")
		Me.FormNo6AToolStripMenuItem1.Name = "FormNo6AToolStripMenuItem1"
		'
		'FormNo10CToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo10CToolStripMenuItem1, "FormNo10CToolStripMenuItem1")
		Me.FormNo10CToolStripMenuItem1.Name = "FormNo10CToolStripMenuItem1"
		'
		'FormNo19ToolStripMenuItem1
		'
		resources.ApplyResources(Me.FormNo19ToolStripMenuItem1, "FormNo19ToolStripMenuItem1")
		Me.FormNo19ToolStripMenuItem1.Name = "FormNo19ToolStripMenuItem1"
		'
		'PFAttendanceRegisterToolStripMenuItem
		'
		Me.PFAttendanceRegisterToolStripMenuItem.Name = "PFAttendanceRegisterToolStripMenuItem"
		resources.ApplyResources(Me.PFAttendanceRegisterToolStripMenuItem, "PFAttendanceRegisterToolStripMenuItem")
		'
		'PFEReturnNew
		'
		Me.PFEReturnNew.Name = "PFEReturnNew"
		resources.ApplyResources(Me.PFEReturnNew, "PFEReturnNew")
		'
		'PFBulkFileCreation
		'
		Me.PFBulkFileCreation.Name = "PFBulkFileCreation"
		resources.ApplyResources(Me.PFBulkFileCreation, "PFBulkFileCreation")
		'
		'PFEReturnToolStripMenuItem
		'
		Me.PFEReturnToolStripMenuItem.Name = "PFEReturnToolStripMenuItem"
		resources.ApplyResources(Me.PFEReturnToolStripMenuItem, "PFEReturnToolStripMenuItem")
		'
		'PFKYCDetails
		'
		Me.PFKYCDetails.Name = "PFKYCDetails"
		resources.ApplyResources(Me.PFKYCDetails, "PFKYCDetails")
		'
		'QuickLinksToolStripMenuItem
		'
		Me.QuickLinksToolStripMenuItem.Name = "QuickLinksToolStripMenuItem"
		resources.ApplyResources(Me.QuickLinksToolStripMenuItem, "QuickLinksToolStripMenuItem")
		'
		'PTToolStripMenuItem
		'
		Me.PTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfessionalTaxReturnToolStripMenuItem, Me.Challan8ToolStripMenuItem})
		resources.ApplyResources(Me.PTToolStripMenuItem, "PTToolStripMenuItem")
		Me.PTToolStripMenuItem.Name = "PTToolStripMenuItem"
		'
		'ProfessionalTaxReturnToolStripMenuItem
		'
		Me.ProfessionalTaxReturnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MAHARASHTRANewReturnToolStripMenuItem, Me.MAHARASHTRAToolStripMenuItem, Me.KARNATAKAToolStripMenuItem, Me.AndhraPradeshToolStripMenuItem})
		resources.ApplyResources(Me.ProfessionalTaxReturnToolStripMenuItem, "ProfessionalTaxReturnToolStripMenuItem")
		Me.ProfessionalTaxReturnToolStripMenuItem.Name = "ProfessionalTaxReturnToolStripMenuItem"
		'
		'MAHARASHTRANewReturnToolStripMenuItem
		'
		Me.MAHARASHTRANewReturnToolStripMenuItem.Name = "MAHARASHTRANewReturnToolStripMenuItem"
		resources.ApplyResources(Me.MAHARASHTRANewReturnToolStripMenuItem, "MAHARASHTRANewReturnToolStripMenuItem")
		'
		'MAHARASHTRAToolStripMenuItem
		'
		Me.MAHARASHTRAToolStripMenuItem.Name = "MAHARASHTRAToolStripMenuItem"
		resources.ApplyResources(Me.MAHARASHTRAToolStripMenuItem, "MAHARASHTRAToolStripMenuItem")
		'
		'KARNATAKAToolStripMenuItem
		'
		Me.KARNATAKAToolStripMenuItem.Name = "KARNATAKAToolStripMenuItem"
		resources.ApplyResources(Me.KARNATAKAToolStripMenuItem, "KARNATAKAToolStripMenuItem")
		'
		'AndhraPradeshToolStripMenuItem
		'
		Me.AndhraPradeshToolStripMenuItem.Name = "AndhraPradeshToolStripMenuItem"
		resources.ApplyResources(Me.AndhraPradeshToolStripMenuItem, "AndhraPradeshToolStripMenuItem")
		'
		'Challan8ToolStripMenuItem
		'
		resources.ApplyResources(Me.Challan8ToolStripMenuItem, "Challan8ToolStripMenuItem")
		Me.Challan8ToolStripMenuItem.Name = "Challan8ToolStripMenuItem"
		'
		'ToolStripMenuItem17
		'
		Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployersRegistrationFormToolStripMenuItem1, Me.ChallanToolStripMenuItem1, Me.mnuAdditionInFamilyMembers, Me.mnuAdvanceOfPayment, Me.mnuEsicDeclaration, Me.mnuESICFamilyDeclaration, Me.mnuAnnualFactoryInformation, Me.mnuESICEmployeeRegister, Me.mnuReturnOfDeclaration, Me.mnuReturnOfContributions})
		resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
		Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
		'
		'EmployersRegistrationFormToolStripMenuItem1
		'
		resources.ApplyResources(Me.EmployersRegistrationFormToolStripMenuItem1, "EmployersRegistrationFormToolStripMenuItem1")
		Me.EmployersRegistrationFormToolStripMenuItem1.Name = "EmployersRegistrationFormToolStripMenuItem1"
		'
		'ChallanToolStripMenuItem1
		'
		resources.ApplyResources(Me.ChallanToolStripMenuItem1, "ChallanToolStripMenuItem1")
		Me.ChallanToolStripMenuItem1.Name = "ChallanToolStripMenuItem1"
		'
		'mnuAdditionInFamilyMembers
		'
		resources.ApplyResources(Me.mnuAdditionInFamilyMembers, "mnuAdditionInFamilyMembers")
		Me.mnuAdditionInFamilyMembers.Name = "mnuAdditionInFamilyMembers"
		'
		'mnuAdvanceOfPayment
		'
		resources.ApplyResources(Me.mnuAdvanceOfPayment, "mnuAdvanceOfPayment")
		Me.mnuAdvanceOfPayment.Name = "mnuAdvanceOfPayment"
		'
		'mnuEsicDeclaration
		'
		resources.ApplyResources(Me.mnuEsicDeclaration, "mnuEsicDeclaration")
		Me.mnuEsicDeclaration.Name = "mnuEsicDeclaration"
		'
		'mnuESICFamilyDeclaration
		'
		resources.ApplyResources(Me.mnuESICFamilyDeclaration, "mnuESICFamilyDeclaration")
		Me.mnuESICFamilyDeclaration.Name = "mnuESICFamilyDeclaration"
		'
		'mnuAnnualFactoryInformation
		'
		resources.ApplyResources(Me.mnuAnnualFactoryInformation, "mnuAnnualFactoryInformation")
		Me.mnuAnnualFactoryInformation.Name = "mnuAnnualFactoryInformation"
		'
		'mnuESICEmployeeRegister
		'
		resources.ApplyResources(Me.mnuESICEmployeeRegister, "mnuESICEmployeeRegister")
		Me.mnuESICEmployeeRegister.Name = "mnuESICEmployeeRegister"
		'
		'mnuReturnOfDeclaration
		'
		resources.ApplyResources(Me.mnuReturnOfDeclaration, "mnuReturnOfDeclaration")
		Me.mnuReturnOfDeclaration.Name = "mnuReturnOfDeclaration"
		'
		'mnuReturnOfContributions
		'
		resources.ApplyResources(Me.mnuReturnOfContributions, "mnuReturnOfContributions")
		Me.mnuReturnOfContributions.Name = "mnuReturnOfContributions"
		'
		'mnuBonusForm
		'
		resources.ApplyResources(Me.mnuBonusForm, "mnuBonusForm")
		Me.mnuBonusForm.Name = "mnuBonusForm"
		'
		'mnuBonusSheet
		'
		resources.ApplyResources(Me.mnuBonusSheet, "mnuBonusSheet")
		Me.mnuBonusSheet.Name = "mnuBonusSheet"
		'
		'EmployeeTargetSheetToolStripMenuItem
		'
		resources.ApplyResources(Me.EmployeeTargetSheetToolStripMenuItem, "EmployeeTargetSheetToolStripMenuItem")
		Me.EmployeeTargetSheetToolStripMenuItem.Name = "EmployeeTargetSheetToolStripMenuItem"
		'
		'MusterRollCumWagesRegisterToolStripMenuItem
		'
		Me.MusterRollCumWagesRegisterToolStripMenuItem.Name = "MusterRollCumWagesRegisterToolStripMenuItem"
		resources.ApplyResources(Me.MusterRollCumWagesRegisterToolStripMenuItem, "MusterRollCumWagesRegisterToolStripMenuItem")
		'
		'GratuityToolStripMenuItem
		'
		Me.GratuityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormAToolStripMenuItem, Me.FormBToolStripMenuItem, Me.FormCToolStripMenuItem, Me.FormDToolStripMenuItem, Me.FormEToolStripMenuItem, Me.FormFToolStripMenuItem, Me.FormGToolStripMenuItem, Me.FormHToolStripMenuItem, Me.FormIToolStripMenuItem, Me.FormJToolStripMenuItem, Me.FormKToolStripMenuItem, Me.FormLToolStripMenuItem, Me.FormMToolStripMenuItem, Me.FormNToolStripMenuItem, Me.FormOToolStripMenuItem, Me.FormPToolStripMenuItem, Me.FormQToolStripMenuItem, Me.FormRToolStripMenuItem, Me.FormSToolStripMenuItem, Me.FormTToolStripMenuItem})
		Me.GratuityToolStripMenuItem.Name = "GratuityToolStripMenuItem"
		resources.ApplyResources(Me.GratuityToolStripMenuItem, "GratuityToolStripMenuItem")
		'
		'FormAToolStripMenuItem
		'
		Me.FormAToolStripMenuItem.Name = "FormAToolStripMenuItem"
		resources.ApplyResources(Me.FormAToolStripMenuItem, "FormAToolStripMenuItem")
		'
		'FormBToolStripMenuItem
		'
		Me.FormBToolStripMenuItem.Name = "FormBToolStripMenuItem"
		resources.ApplyResources(Me.FormBToolStripMenuItem, "FormBToolStripMenuItem")
		'
		'FormCToolStripMenuItem
		'
		Me.FormCToolStripMenuItem.Name = "FormCToolStripMenuItem"
		resources.ApplyResources(Me.FormCToolStripMenuItem, "FormCToolStripMenuItem")
		'
		'FormDToolStripMenuItem
		'
		Me.FormDToolStripMenuItem.Name = "FormDToolStripMenuItem"
		resources.ApplyResources(Me.FormDToolStripMenuItem, "FormDToolStripMenuItem")
		'
		'FormEToolStripMenuItem
		'
		Me.FormEToolStripMenuItem.Name = "FormEToolStripMenuItem"
		resources.ApplyResources(Me.FormEToolStripMenuItem, "FormEToolStripMenuItem")
		'
		'FormFToolStripMenuItem
		'
		Me.FormFToolStripMenuItem.Name = "FormFToolStripMenuItem"
		resources.ApplyResources(Me.FormFToolStripMenuItem, "FormFToolStripMenuItem")
		'
		'FormGToolStripMenuItem
		'
		Me.FormGToolStripMenuItem.Name = "FormGToolStripMenuItem"
		resources.ApplyResources(Me.FormGToolStripMenuItem, "FormGToolStripMenuItem")
		'
		'FormHToolStripMenuItem
		'
		Me.FormHToolStripMenuItem.Name = "FormHToolStripMenuItem"
		resources.ApplyResources(Me.FormHToolStripMenuItem, "FormHToolStripMenuItem")
		'
		'FormIToolStripMenuItem
		'
		Me.FormIToolStripMenuItem.Name = "FormIToolStripMenuItem"
		resources.ApplyResources(Me.FormIToolStripMenuItem, "FormIToolStripMenuItem")
		'
		'FormJToolStripMenuItem
		'
		Me.FormJToolStripMenuItem.Name = "FormJToolStripMenuItem"
		resources.ApplyResources(Me.FormJToolStripMenuItem, "FormJToolStripMenuItem")
		'
		'FormKToolStripMenuItem
		'
		Me.FormKToolStripMenuItem.Name = "FormKToolStripMenuItem"
		resources.ApplyResources(Me.FormKToolStripMenuItem, "FormKToolStripMenuItem")
		'
		'FormLToolStripMenuItem
		'
		Me.FormLToolStripMenuItem.Name = "FormLToolStripMenuItem"
		resources.ApplyResources(Me.FormLToolStripMenuItem, "FormLToolStripMenuItem")
		'
		'FormMToolStripMenuItem
		'
		Me.FormMToolStripMenuItem.Name = "FormMToolStripMenuItem"
		resources.ApplyResources(Me.FormMToolStripMenuItem, "FormMToolStripMenuItem")
		'
		'FormNToolStripMenuItem
		'
		Me.FormNToolStripMenuItem.Name = "FormNToolStripMenuItem"
		resources.ApplyResources(Me.FormNToolStripMenuItem, "FormNToolStripMenuItem")
		'
		'FormOToolStripMenuItem
		'
		Me.FormOToolStripMenuItem.Name = "FormOToolStripMenuItem"
		resources.ApplyResources(Me.FormOToolStripMenuItem, "FormOToolStripMenuItem")
		'
		'FormPToolStripMenuItem
		'
		Me.FormPToolStripMenuItem.Name = "FormPToolStripMenuItem"
		resources.ApplyResources(Me.FormPToolStripMenuItem, "FormPToolStripMenuItem")
		'
		'FormQToolStripMenuItem
		'
		Me.FormQToolStripMenuItem.Name = "FormQToolStripMenuItem"
		resources.ApplyResources(Me.FormQToolStripMenuItem, "FormQToolStripMenuItem")
		'
		'FormRToolStripMenuItem
		'
		Me.FormRToolStripMenuItem.Name = "FormRToolStripMenuItem"
		resources.ApplyResources(Me.FormRToolStripMenuItem, "FormRToolStripMenuItem")
		'
		'FormSToolStripMenuItem
		'
		Me.FormSToolStripMenuItem.Name = "FormSToolStripMenuItem"
		resources.ApplyResources(Me.FormSToolStripMenuItem, "FormSToolStripMenuItem")
		'
		'FormTToolStripMenuItem
		'
		Me.FormTToolStripMenuItem.Name = "FormTToolStripMenuItem"
		resources.ApplyResources(Me.FormTToolStripMenuItem, "FormTToolStripMenuItem")
		'
		'MenuSalaryTDS
		'
		Me.MenuSalaryTDS.BackColor = System.Drawing.Color.Transparent
		Me.MenuSalaryTDS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefineTDSDetailsToolStripMenuItem1, Me.ToolStripMenuItem12, Me.ToolStripSeparator6})
		resources.ApplyResources(Me.MenuSalaryTDS, "MenuSalaryTDS")
		Me.MenuSalaryTDS.Name = "MenuSalaryTDS"
		'
		'DefineTDSDetailsToolStripMenuItem1
		'
		resources.ApplyResources(Me.DefineTDSDetailsToolStripMenuItem1, "DefineTDSDetailsToolStripMenuItem1")
		Me.DefineTDSDetailsToolStripMenuItem1.Name = "DefineTDSDetailsToolStripMenuItem1"
		'
		'ToolStripMenuItem12
		'
		resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
		Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
		'
		'MenuHR
		'
		Me.MenuHR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployeeCodeGenerationToolStripMenuItem})
		Me.MenuHR.Name = "MenuHR"
		resources.ApplyResources(Me.MenuHR, "MenuHR")
		'
		'EmployeeCodeGenerationToolStripMenuItem
		'
		Me.EmployeeCodeGenerationToolStripMenuItem.Name = "EmployeeCodeGenerationToolStripMenuItem"
		resources.ApplyResources(Me.EmployeeCodeGenerationToolStripMenuItem, "EmployeeCodeGenerationToolStripMenuItem")
		'
		'ToolStripSeparator4
		'
		resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
		Me.ToolStripSeparator4.BackColor = System.Drawing.Color.White
		Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.BlueViolet
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		'
		'ToolStripMenuItem28
		'
		Me.ToolStripMenuItem28.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
		resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
		Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
		'
		'ToolStripMenuItem13
		'
		Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MISReportsNewToolStripMenuItem6, Me.MISReportsToolStripMenuItem, Me.TDSReportsToolStripMenuItem, Me.ToolStripMenuItem25, Me.TransactionLogToolStripMenuItem, Me.GraphsChartsToolStripMenuItem, Me.SalaryControlStatementToolStripMenuItem, Me.PaySheetToolStripMenuItem, Me.EmployeeControlToolStripMenuItem})
		resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
		Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
		'
		'MISReportsNewToolStripMenuItem6
		'
		Me.MISReportsNewToolStripMenuItem6.Image = My.Resources.Resources.sage_payroll_2009
		Me.MISReportsNewToolStripMenuItem6.Name = "MISReportsNewToolStripMenuItem6"
		resources.ApplyResources(Me.MISReportsNewToolStripMenuItem6, "MISReportsNewToolStripMenuItem6")
		'
		'MISReportsToolStripMenuItem
		'
		resources.ApplyResources(Me.MISReportsToolStripMenuItem, "MISReportsToolStripMenuItem")
		Me.MISReportsToolStripMenuItem.Name = "MISReportsToolStripMenuItem"
		'
		'TDSReportsToolStripMenuItem
		'
		resources.ApplyResources(Me.TDSReportsToolStripMenuItem, "TDSReportsToolStripMenuItem")
		Me.TDSReportsToolStripMenuItem.Name = "TDSReportsToolStripMenuItem"
		'
		'ToolStripMenuItem25
		'
		resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
		Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
		'
		'TransactionLogToolStripMenuItem
		'
		resources.ApplyResources(Me.TransactionLogToolStripMenuItem, "TransactionLogToolStripMenuItem")
		Me.TransactionLogToolStripMenuItem.Name = "TransactionLogToolStripMenuItem"
		'
		'GraphsChartsToolStripMenuItem
		'
		Me.GraphsChartsToolStripMenuItem.Name = "GraphsChartsToolStripMenuItem"
		resources.ApplyResources(Me.GraphsChartsToolStripMenuItem, "GraphsChartsToolStripMenuItem")
		'
		'SalaryControlStatementToolStripMenuItem
		'
		Me.SalaryControlStatementToolStripMenuItem.Name = "SalaryControlStatementToolStripMenuItem"
		resources.ApplyResources(Me.SalaryControlStatementToolStripMenuItem, "SalaryControlStatementToolStripMenuItem")
		'
		'PaySheetToolStripMenuItem
		'
		Me.PaySheetToolStripMenuItem.Name = "PaySheetToolStripMenuItem"
		resources.ApplyResources(Me.PaySheetToolStripMenuItem, "PaySheetToolStripMenuItem")
		'
		'EmployeeControlToolStripMenuItem
		'
		Me.EmployeeControlToolStripMenuItem.Name = "EmployeeControlToolStripMenuItem"
		resources.ApplyResources(Me.EmployeeControlToolStripMenuItem, "EmployeeControlToolStripMenuItem")
		'
		'ToolStripMenuItem26
		'
		Me.ToolStripMenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChallanToolStripMenuItem, Me.CertificatesToolStripMenuItem, Me.WelfareFundToolStripMenuItem})
		resources.ApplyResources(Me.ToolStripMenuItem26, "ToolStripMenuItem26")
		Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
		'
		'ChallanToolStripMenuItem
		'
		Me.ChallanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Challan280ToolStripMenuItem6, Me.Challan281ToolStripMenuItem, Me.Challan282ToolStripMenuItem})
		resources.ApplyResources(Me.ChallanToolStripMenuItem, "ChallanToolStripMenuItem")
		Me.ChallanToolStripMenuItem.Name = "ChallanToolStripMenuItem"
		'
		'Challan280ToolStripMenuItem6
		'
		Me.Challan280ToolStripMenuItem6.Name = "Challan280ToolStripMenuItem6"
		resources.ApplyResources(Me.Challan280ToolStripMenuItem6, "Challan280ToolStripMenuItem6")
		'
		'Challan281ToolStripMenuItem
		'
		resources.ApplyResources(Me.Challan281ToolStripMenuItem, "Challan281ToolStripMenuItem")
		Me.Challan281ToolStripMenuItem.Name = "Challan281ToolStripMenuItem"
		'
		'Challan282ToolStripMenuItem
		'
		resources.ApplyResources(Me.Challan282ToolStripMenuItem, "Challan282ToolStripMenuItem")
		Me.Challan282ToolStripMenuItem.Name = "Challan282ToolStripMenuItem"
		'
		'CertificatesToolStripMenuItem
		'
		Me.CertificatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form16FY1112ToolStripMenuItem, Me.Form16AFY1011ToolStripMenuItem})
		resources.ApplyResources(Me.CertificatesToolStripMenuItem, "CertificatesToolStripMenuItem")
		Me.CertificatesToolStripMenuItem.Name = "CertificatesToolStripMenuItem"
		'
		'Form16FY1112ToolStripMenuItem
		'
		Me.Form16FY1112ToolStripMenuItem.Name = "Form16FY1112ToolStripMenuItem"
		resources.ApplyResources(Me.Form16FY1112ToolStripMenuItem, "Form16FY1112ToolStripMenuItem")
		'
		'Form16AFY1011ToolStripMenuItem
		'
		Me.Form16AFY1011ToolStripMenuItem.Name = "Form16AFY1011ToolStripMenuItem"
		resources.ApplyResources(Me.Form16AFY1011ToolStripMenuItem, "Form16AFY1011ToolStripMenuItem")
		'
		'WelfareFundToolStripMenuItem
		'
		Me.WelfareFundToolStripMenuItem.Name = "WelfareFundToolStripMenuItem"
		resources.ApplyResources(Me.WelfareFundToolStripMenuItem, "WelfareFundToolStripMenuItem")
		'
		'ToolStripSeparator11
		'
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
		'
		'mnuRun
		'
		resources.ApplyResources(Me.mnuRun, "mnuRun")
		Me.mnuRun.Name = "mnuRun"
		'
		'ToolStripMenuItem15
		'
		resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
		Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
		'
		'TurnOffToolStripMenuItem
		'
		resources.ApplyResources(Me.TurnOffToolStripMenuItem, "TurnOffToolStripMenuItem")
		Me.TurnOffToolStripMenuItem.Name = "TurnOffToolStripMenuItem"
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		'
		'TPEMenuStrip
		'
		resources.ApplyResources(Me.TPEMenuStrip, "TPEMenuStrip")
		Me.TPEMenuStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(239, Byte), Integer))
		Me.TPEMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.TPEMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
		Me.TPEMenuStrip.Name = "TPEMenuStrip"
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
		resources.ApplyResources(Me.Panel1, "Panel1")
		Me.Panel1.Controls.Add(Me.lblDeductorName)
		Me.Panel1.Controls.Add(Me.Label28)
		Me.Panel1.Name = "Panel1"
		'
		'lblDeductorName
		'
		resources.ApplyResources(Me.lblDeductorName, "lblDeductorName")
		Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
		Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
		Me.lblDeductorName.Name = "lblDeductorName"
		'
		'Label28
		'
		Me.Label28.AllowDrop = True
		Me.Label28.AutoEllipsis = True
		resources.ApplyResources(Me.Label28, "Label28")
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.ForeColor = System.Drawing.Color.DarkOrchid
		Me.Label28.Name = "Label28"
		'
		'$this
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.TPEMenuStrip)
		Me.IsMdiContainer = True
		Me.KeyPreview = True
		Me.MainMenuStrip = Me.TPEMenuStrip
		Me.Name = "frmGalreRenMainForm"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ContextMenuStrip2.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
