Partial Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grpDeductorInfo As System.Windows.Forms.GroupBox
    Friend WithEvents sprBranchInfo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblOrgCode As System.Windows.Forms.Label
    Friend WithEvents txtOrganisationCode As System.Windows.Forms.TextBox
    Friend WithEvents lblDeductorType As System.Windows.Forms.Label
    Friend WithEvents lblOfficeType As System.Windows.Forms.Label
    Friend WithEvents lblCorporateOffice As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents lblPhNo As System.Windows.Forms.Label
    Friend WithEvents lblAddr4 As System.Windows.Forms.Label
    Friend WithEvents lblAddr3 As System.Windows.Forms.Label
    Friend WithEvents lblAddr2 As System.Windows.Forms.Label
    Friend WithEvents cmdDeductorCancel As System.Windows.Forms.Button
    Friend WithEvents cmdAddUpdateDeductor1 As System.Windows.Forms.Button
    Friend WithEvents mskDOB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents sprBank As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents lblDTAN As System.Windows.Forms.Label
    Friend WithEvents lblTDSCircle As System.Windows.Forms.Label
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents lblFormationDate As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents txtCellNo As System.Windows.Forms.TextBox
    Friend WithEvents lblcellNo As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtSTDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblPIN As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnOrganisationSettings = New System.Windows.Forms.Button()
        Me.btnDeductorSalaryStructure = New System.Windows.Forms.Button()
        Me.btnTDSAuthorityDetails = New System.Windows.Forms.Button()
        Me.btnDeductorPFESICDetails = New System.Windows.Forms.Button()
        Me.btnDeductorPTRegDetails = New System.Windows.Forms.Button()
        Me.btnDeductorPayStructure = New System.Windows.Forms.Button()
        Me.btnAttPayDetails = New System.Windows.Forms.Button()
        Me.btnSalaryTDS = New System.Windows.Forms.Button()
        Me.cboSearchOfficeType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboSEarchGroup = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sprSubBranchDetails = New FarPoint.Win.Spread.FpSpread()
        Me.lstState = New System.Windows.Forms.ListBox()
        Me.AIToolTIP = New System.Windows.Forms.ToolTip(Me.components)
        Me.cnxtMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.timBlinkAddUpdateButton = New System.Windows.Forms.Timer(Me.components)
        Me.picDeductee = New System.Windows.Forms.PictureBox()
        Me.picEmployee = New System.Windows.Forms.PictureBox()
        Me.picOrganisation = New System.Windows.Forms.PictureBox()
        Me.lblOrgHeading = New System.Windows.Forms.Label()
        Me.txtFactoryNature = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSearchBy = New System.Windows.Forms.ComboBox()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.grpDeductorInfo = New System.Windows.Forms.GroupBox()
        Me.sprBranchInfo = New FarPoint.Win.Spread.FpSpread()
        Me.lblOrgCode = New System.Windows.Forms.Label()
        Me.txtOrganisationCode = New System.Windows.Forms.TextBox()
        Me.lblDeductorType = New System.Windows.Forms.Label()
        Me.lblOfficeType = New System.Windows.Forms.Label()
        Me.lblCorporateOffice = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblMiddleName = New System.Windows.Forms.Label()
        Me.lblPhNo = New System.Windows.Forms.Label()
        Me.lblAddr4 = New System.Windows.Forms.Label()
        Me.lblAddr3 = New System.Windows.Forms.Label()
        Me.lblAddr2 = New System.Windows.Forms.Label()
        Me.cmdDeductorCancel = New System.Windows.Forms.Button()
        Me.cmdAddUpdateDeductor1 = New System.Windows.Forms.Button()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.sprBank = New FarPoint.Win.Spread.FpSpread()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.lblDTAN = New System.Windows.Forms.Label()
        Me.lblTDSCircle = New System.Windows.Forms.Label()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.lblFormationDate = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.txtCellNo = New System.Windows.Forms.TextBox()
        Me.lblcellNo = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtSTDCode = New System.Windows.Forms.TextBox()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.lblPIN = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.sprBranchInfo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprBank_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtDistrict = New System.Windows.Forms.TextBox()
        Me.lblDistrict = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtAddress4 = New System.Windows.Forms.TextBox()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.lblAdrr1 = New System.Windows.Forms.Label()
        Me.lblPrFatherName = New System.Windows.Forms.Label()
        Me.txtPRFatherName = New System.Windows.Forms.TextBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.lblAuthPerson = New System.Windows.Forms.Label()
        Me.lblResStatus = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblPan = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.cboWard = New System.Windows.Forms.ComboBox()
        Me.cbodeductorType = New System.Windows.Forms.ComboBox()
        Me.cboResStatus = New System.Windows.Forms.ComboBox()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.cboAssesseeGroup = New System.Windows.Forms.ComboBox()
        Me.cboOfficeType = New System.Windows.Forms.ComboBox()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.cboHeadOfficeList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdUpdateDeductor1 = New System.Windows.Forms.Button()
        Me.cmdNewDeductor = New System.Windows.Forms.Button()
        Me.lblOrganisationName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblGroupName = New System.Windows.Forms.Label()
        Me.lblTotalListNo = New System.Windows.Forms.Label()
        Me.sprSubBranchDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprWorkingLocation = New FarPoint.Win.Spread.FpSpread()
        Me.sprWorkingLocation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkUnregisteredFirm = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteOrganisation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintOrganisation = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkAutoDownloadAttendance = New System.Windows.Forms.CheckBox()
        Me.timAttendanceMachineConnected = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTANRegNo = New System.Windows.Forms.TextBox()
        Me.lstAssesseeDisplay = New System.Windows.Forms.ListView()
        Me.btnAttendanceAllowanceSlab = New System.Windows.Forms.Button()
        Me.grpCorporateOfficeAndBranchDetails = New System.Windows.Forms.GroupBox()
        Me.grpWorkingLocation = New System.Windows.Forms.GroupBox()
        Me.grpBank = New System.Windows.Forms.GroupBox()
        Me.radBankDetails = New System.Windows.Forms.RadioButton()
        Me.radCorpOfficeAndBranchDetails = New System.Windows.Forms.RadioButton()
        Me.radLoginDetails = New System.Windows.Forms.RadioButton()
        Me.radWorkingLocation = New System.Windows.Forms.RadioButton()
        Me.grpLoginDetails = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPFLogin = New System.Windows.Forms.TextBox()
        Me.txtPFPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtESICPassword = New System.Windows.Forms.TextBox()
        Me.txtESICLogin = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lnkEPFQuickLink = New System.Windows.Forms.LinkLabel()
        Me.btnLoadAttendanceMachineLogs = New System.Windows.Forms.Button()
        Me.lnkNotesOnPMGKY = New System.Windows.Forms.LinkLabel()
        Me.chkEligibleForPMGKY = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.sprSubBranchDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBranchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBranchInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSubBranchDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWorkingLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWorkingLocation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtMain.SuspendLayout()
        Me.grpDeductorInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpCorporateOfficeAndBranchDetails.SuspendLayout()
        Me.grpWorkingLocation.SuspendLayout()
        Me.grpBank.SuspendLayout()
        Me.grpLoginDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.Location = New System.Drawing.Point(94, 64)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(190, 21)
        Me.cboFinancialYear.TabIndex = 0
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 20)
        Me.Label27.Text = "Financial Year"
        '
        'PictureBox32
        '
        Me.PictureBox32.Location = New System.Drawing.Point(224, 678)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox32.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox29
        '
        Me.PictureBox29.Location = New System.Drawing.Point(170, 678)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox29.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(116, 678)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox28.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(62, 678)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(8, 678)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(224, 624)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(170, 624)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(116, 624)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(62, 624)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(8, 624)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(224, 570)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(170, 570)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'btnOrganisationSettings
        '
        Me.btnOrganisationSettings.Location = New System.Drawing.Point(8, 20)
        Me.btnOrganisationSettings.Name = "btnOrganisationSettings"
        Me.btnOrganisationSettings.Size = New System.Drawing.Size(140, 27)
        Me.btnOrganisationSettings.TabIndex = 14
        Me.btnOrganisationSettings.Text = "Organisation Settings"
        '
        'btnDeductorSalaryStructure
        '
        Me.btnDeductorSalaryStructure.Location = New System.Drawing.Point(154, 20)
        Me.btnDeductorSalaryStructure.Name = "btnDeductorSalaryStructure"
        Me.btnDeductorSalaryStructure.Size = New System.Drawing.Size(140, 27)
        Me.btnDeductorSalaryStructure.TabIndex = 15
        Me.btnDeductorSalaryStructure.Text = "Salary Structure"
        '
        'btnTDSAuthorityDetails
        '
        Me.btnTDSAuthorityDetails.Location = New System.Drawing.Point(300, 20)
        Me.btnTDSAuthorityDetails.Name = "btnTDSAuthorityDetails"
        Me.btnTDSAuthorityDetails.Size = New System.Drawing.Size(140, 27)
        Me.btnTDSAuthorityDetails.TabIndex = 16
        Me.btnTDSAuthorityDetails.Text = "TDS Authority"
        '
        'btnDeductorPFESICDetails
        '
        Me.btnDeductorPFESICDetails.Location = New System.Drawing.Point(446, 20)
        Me.btnDeductorPFESICDetails.Name = "btnDeductorPFESICDetails"
        Me.btnDeductorPFESICDetails.Size = New System.Drawing.Size(140, 27)
        Me.btnDeductorPFESICDetails.TabIndex = 17
        Me.btnDeductorPFESICDetails.Text = "PF / ESIC"
        '
        'btnDeductorPTRegDetails
        '
        Me.btnDeductorPTRegDetails.Location = New System.Drawing.Point(592, 20)
        Me.btnDeductorPTRegDetails.Name = "btnDeductorPTRegDetails"
        Me.btnDeductorPTRegDetails.Size = New System.Drawing.Size(140, 27)
        Me.btnDeductorPTRegDetails.TabIndex = 18
        Me.btnDeductorPTRegDetails.Text = "PT Registration"
        '
        'btnDeductorPayStructure
        '
        Me.btnDeductorPayStructure.Location = New System.Drawing.Point(738, 20)
        Me.btnDeductorPayStructure.Name = "btnDeductorPayStructure"
        Me.btnDeductorPayStructure.Size = New System.Drawing.Size(140, 27)
        Me.btnDeductorPayStructure.TabIndex = 19
        Me.btnDeductorPayStructure.Text = "Pay Structure"
        '
        'btnAttPayDetails
        '
        Me.btnAttPayDetails.Location = New System.Drawing.Point(884, 20)
        Me.btnAttPayDetails.Name = "btnAttPayDetails"
        Me.btnAttPayDetails.Size = New System.Drawing.Size(140, 27)
        Me.btnAttPayDetails.TabIndex = 20
        Me.btnAttPayDetails.Text = "Attendance / Pay"
        '
        'btnSalaryTDS
        '
        Me.btnSalaryTDS.Location = New System.Drawing.Point(1030, 20)
        Me.btnSalaryTDS.Name = "btnSalaryTDS"
        Me.btnSalaryTDS.Size = New System.Drawing.Size(140, 27)
        Me.btnSalaryTDS.TabIndex = 21
        Me.btnSalaryTDS.Text = "Salary TDS"
        '
        'cboSearchOfficeType
        '
        Me.cboSearchOfficeType.Location = New System.Drawing.Point(94, 147)
        Me.cboSearchOfficeType.Name = "cboSearchOfficeType"
        Me.cboSearchOfficeType.Size = New System.Drawing.Size(190, 21)
        Me.cboSearchOfficeType.TabIndex = 22
        Me.cboSearchOfficeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchOfficeType.Items.AddRange(New Object() {"All", "Head Office", "Branch Office", "Other Office"})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Text = "Office Type"
        '
        'cboSEarchGroup
        '
        Me.cboSEarchGroup.Items.AddRange(New Object() {"(ALL)"})
        Me.cboSEarchGroup.Location = New System.Drawing.Point(94, 174)
        Me.cboSEarchGroup.Name = "cboSEarchGroup"
        Me.cboSEarchGroup.Size = New System.Drawing.Size(190, 21)
        Me.cboSEarchGroup.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.Text = "Group"
        '
        'sprSubBranchDetails
        '
        Me.sprSubBranchDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSubBranchDetails_Sheet1})
        Me.sprSubBranchDetails.ContextMenuStrip = Me.cnxtMain
        Me.sprSubBranchDetails.Location = New System.Drawing.Point(8, 94)
        Me.sprSubBranchDetails.Name = "sprSubBranchDetails"
        Me.sprSubBranchDetails.Size = New System.Drawing.Size(666, 70)
        Me.sprSubBranchDetails.TabIndex = 26
        '
        'lstState
        '
        Me.lstState.Location = New System.Drawing.Point(718, 510)
        Me.lstState.Name = "lstState"
        Me.lstState.Size = New System.Drawing.Size(160, 60)
        Me.lstState.TabIndex = 27
        Me.lstState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        Me.lstState.Visible = False
        '
        'AIToolTIP
        '
        '
        'cnxtMain
        '
        Me.cnxtMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddRows, Me.mnuDeleteRows, Me.mnuPrintSheet, Me.mnuExport})
        Me.cnxtMain.Name = "cnxtMain"
        '
        'mnuAddRows
        '
        Me.mnuAddRows.Name = "mnuAddRows"
        Me.mnuAddRows.Text = "Add Rows"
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
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Text = "Export"
        '
        'timBlinkAddUpdateButton
        '
        Me.timBlinkAddUpdateButton.Interval = 500
        '
        'picDeductee
        '
        Me.picDeductee.Location = New System.Drawing.Point(116, 570)
        Me.picDeductee.Name = "picDeductee"
        Me.picDeductee.Size = New System.Drawing.Size(48, 48)
        Me.picDeductee.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDeductee.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'picEmployee
        '
        Me.picEmployee.Location = New System.Drawing.Point(62, 570)
        Me.picEmployee.Name = "picEmployee"
        Me.picEmployee.Size = New System.Drawing.Size(48, 48)
        Me.picEmployee.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEmployee.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'picOrganisation
        '
        Me.picOrganisation.Location = New System.Drawing.Point(8, 570)
        Me.picOrganisation.Name = "picOrganisation"
        Me.picOrganisation.Size = New System.Drawing.Size(48, 48)
        Me.picOrganisation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOrganisation.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'lblOrgHeading
        '
        Me.lblOrgHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblOrgHeading.Name = "lblOrgHeading"
        Me.lblOrgHeading.Size = New System.Drawing.Size(280, 24)
        Me.lblOrgHeading.Text = "Select an Organisation"
        Me.lblOrgHeading.Visible = False
        '
        'txtFactoryNature
        '
        Me.txtFactoryNature.Location = New System.Drawing.Point(426, 212)
        Me.txtFactoryNature.Name = "txtFactoryNature"
        Me.txtFactoryNature.Size = New System.Drawing.Size(160, 21)
        Me.txtFactoryNature.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(300, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Text = "Nature of Factory"
        '
        'cboSearchBy
        '
        Me.cboSearchBy.Location = New System.Drawing.Point(94, 91)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(190, 21)
        Me.cboSearchBy.TabIndex = 41
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.Items.AddRange(New Object() {"Name", "Organisation Code", "PAN", "TAN", "TDS Circle", "City", "District"})
        '
        'cmdFind
        '
        Me.cmdFind.Location = New System.Drawing.Point(250, 118)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(34, 23)
        Me.cmdFind.TabIndex = 42
        Me.cmdFind.Text = "Go"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 20)
        Me.Label26.Text = "Search"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(94, 118)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(150, 21)
        Me.txtSearch.TabIndex = 44
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 91)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 20)
        Me.Label25.Text = "Search By"
        '
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.lblOrganisationName)
        Me.grpDeductorInfo.Controls.Add(Me.lblOrgCode)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrganisationCode)
        Me.grpDeductorInfo.Controls.Add(Me.lblDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.cbodeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.lblStatus)
        Me.grpDeductorInfo.Controls.Add(Me.cboStatus)
        Me.grpDeductorInfo.Controls.Add(Me.lblOfficeType)
        Me.grpDeductorInfo.Controls.Add(Me.cboOfficeType)
        Me.grpDeductorInfo.Controls.Add(Me.lblCorporateOffice)
        Me.grpDeductorInfo.Controls.Add(Me.cboHeadOfficeList)
        Me.grpDeductorInfo.Controls.Add(Me.lblGroup)
        Me.grpDeductorInfo.Controls.Add(Me.cboAssesseeGroup)
        Me.grpDeductorInfo.Controls.Add(Me.lblFirstName)
        Me.grpDeductorInfo.Controls.Add(Me.txtFirstName)
        Me.grpDeductorInfo.Controls.Add(Me.lblMiddleName)
        Me.grpDeductorInfo.Controls.Add(Me.txtMiddleName)
        Me.grpDeductorInfo.Controls.Add(Me.lblLastName)
        Me.grpDeductorInfo.Controls.Add(Me.txtLastName)
        Me.grpDeductorInfo.Controls.Add(Me.lblPrFatherName)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRFatherName)
        Me.grpDeductorInfo.Controls.Add(Me.lblAuthPerson)
        Me.grpDeductorInfo.Controls.Add(Me.txtFatherName)
        Me.grpDeductorInfo.Controls.Add(Me.lblDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.txtDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.lblResStatus)
        Me.grpDeductorInfo.Controls.Add(Me.cboResStatus)
        Me.grpDeductorInfo.Controls.Add(Me.lblSex)
        Me.grpDeductorInfo.Controls.Add(Me.cboSex)
        Me.grpDeductorInfo.Controls.Add(Me.lblFormationDate)
        Me.grpDeductorInfo.Controls.Add(Me.mskDOB)
        Me.grpDeductorInfo.Controls.Add(Me.lblPan)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.lblDTAN)
        Me.grpDeductorInfo.Controls.Add(Me.txtTAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label2)
        Me.grpDeductorInfo.Controls.Add(Me.txtTANRegNo)
        Me.grpDeductorInfo.Controls.Add(Me.lblTDSCircle)
        Me.grpDeductorInfo.Controls.Add(Me.cboWard)
        Me.grpDeductorInfo.Controls.Add(Me.Label4)
        Me.grpDeductorInfo.Controls.Add(Me.txtFactoryNature)
        Me.grpDeductorInfo.Controls.Add(Me.chkUnregisteredFirm)
        Me.grpDeductorInfo.Controls.Add(Me.lblAdrr1)
        Me.grpDeductorInfo.Controls.Add(Me.txtAddress1)
        Me.grpDeductorInfo.Controls.Add(Me.lblAddr2)
        Me.grpDeductorInfo.Controls.Add(Me.txtAddress2)
        Me.grpDeductorInfo.Controls.Add(Me.lblAddr3)
        Me.grpDeductorInfo.Controls.Add(Me.txtAddress3)
        Me.grpDeductorInfo.Controls.Add(Me.lblAddr4)
        Me.grpDeductorInfo.Controls.Add(Me.txtAddress4)
        Me.grpDeductorInfo.Controls.Add(Me.lblCity)
        Me.grpDeductorInfo.Controls.Add(Me.cboCity)
        Me.grpDeductorInfo.Controls.Add(Me.lblDistrict)
        Me.grpDeductorInfo.Controls.Add(Me.txtDistrict)
        Me.grpDeductorInfo.Controls.Add(Me.lblState)
        Me.grpDeductorInfo.Controls.Add(Me.cboState)
        Me.grpDeductorInfo.Controls.Add(Me.lblPIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtPIN)
        Me.grpDeductorInfo.Controls.Add(Me.lblPhNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtSTDCode)
        Me.grpDeductorInfo.Controls.Add(Me.txtPhone)
        Me.grpDeductorInfo.Controls.Add(Me.lblcellNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtCellNo)
        Me.grpDeductorInfo.Controls.Add(Me.lblEmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtEmail)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Controls.Add(Me.lstState)
        Me.grpDeductorInfo.Controls.Add(Me.chkEligibleForPMGKY)
        Me.grpDeductorInfo.Controls.Add(Me.lnkNotesOnPMGKY)
        Me.grpDeductorInfo.Controls.Add(Me.LinkLabel1)
        Me.grpDeductorInfo.Controls.Add(Me.lnkEPFQuickLink)
        Me.grpDeductorInfo.Controls.Add(Me.cmdNewDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.cmdAddUpdateDeductor1)
        Me.grpDeductorInfo.Controls.Add(Me.cmdUpdateDeductor1)
        Me.grpDeductorInfo.Controls.Add(Me.cmdDeductorCancel)
        Me.grpDeductorInfo.Controls.Add(Me.radCorpOfficeAndBranchDetails)
        Me.grpDeductorInfo.Controls.Add(Me.radBankDetails)
        Me.grpDeductorInfo.Controls.Add(Me.radWorkingLocation)
        Me.grpDeductorInfo.Controls.Add(Me.radLoginDetails)
        Me.grpDeductorInfo.Controls.Add(Me.grpCorporateOfficeAndBranchDetails)
        Me.grpDeductorInfo.Controls.Add(Me.grpBank)
        Me.grpDeductorInfo.Controls.Add(Me.grpWorkingLocation)
        Me.grpDeductorInfo.Controls.Add(Me.grpLoginDetails)
        Me.grpDeductorInfo.Location = New System.Drawing.Point(310, 8)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Size = New System.Drawing.Size(912, 733)
        Me.grpDeductorInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'sprBranchInfo
        '
        Me.sprBranchInfo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBranchInfo_Sheet1})
        Me.sprBranchInfo.ContextMenuStrip = Me.cnxtMain
        Me.sprBranchInfo.Location = New System.Drawing.Point(8, 20)
        Me.sprBranchInfo.Name = "sprBranchInfo"
        Me.sprBranchInfo.Size = New System.Drawing.Size(666, 70)
        Me.sprBranchInfo.TabIndex = 47
        '
        'lblOrgCode
        '
        Me.lblOrgCode.Location = New System.Drawing.Point(8, 50)
        Me.lblOrgCode.Name = "lblOrgCode"
        Me.lblOrgCode.Size = New System.Drawing.Size(120, 20)
        Me.lblOrgCode.Text = "Organisation Code"
        '
        'txtOrganisationCode
        '
        Me.txtOrganisationCode.Location = New System.Drawing.Point(134, 50)
        Me.txtOrganisationCode.Name = "txtOrganisationCode"
        Me.txtOrganisationCode.Size = New System.Drawing.Size(160, 21)
        Me.txtOrganisationCode.TabIndex = 49
        '
        'lblDeductorType
        '
        Me.lblDeductorType.Location = New System.Drawing.Point(300, 50)
        Me.lblDeductorType.Name = "lblDeductorType"
        Me.lblDeductorType.Size = New System.Drawing.Size(120, 20)
        Me.lblDeductorType.Text = "Organisation Type"
        '
        'lblOfficeType
        '
        Me.lblOfficeType.Location = New System.Drawing.Point(8, 77)
        Me.lblOfficeType.Name = "lblOfficeType"
        Me.lblOfficeType.Size = New System.Drawing.Size(120, 20)
        Me.lblOfficeType.Text = "Office Type"
        '
        'lblCorporateOffice
        '
        Me.lblCorporateOffice.Location = New System.Drawing.Point(300, 77)
        Me.lblCorporateOffice.Name = "lblCorporateOffice"
        Me.lblCorporateOffice.Size = New System.Drawing.Size(120, 20)
        Me.lblCorporateOffice.Text = "Corporate Office"
        '
        'lblLastName
        '
        Me.lblLastName.Location = New System.Drawing.Point(592, 104)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(120, 20)
        Me.lblLastName.Text = "Last Name"
        '
        'lblMiddleName
        '
        Me.lblMiddleName.Location = New System.Drawing.Point(300, 104)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(120, 20)
        Me.lblMiddleName.Text = "Middle Name"
        '
        'lblPhNo
        '
        Me.lblPhNo.Location = New System.Drawing.Point(592, 483)
        Me.lblPhNo.Name = "lblPhNo"
        Me.lblPhNo.Size = New System.Drawing.Size(120, 20)
        Me.lblPhNo.Text = "Phone (STD / No.)"
        '
        'lblAddr4
        '
        Me.lblAddr4.Location = New System.Drawing.Point(8, 456)
        Me.lblAddr4.Name = "lblAddr4"
        Me.lblAddr4.Size = New System.Drawing.Size(120, 20)
        Me.lblAddr4.Text = "Address 4"
        '
        'lblAddr3
        '
        Me.lblAddr3.Location = New System.Drawing.Point(592, 239)
        Me.lblAddr3.Name = "lblAddr3"
        Me.lblAddr3.Size = New System.Drawing.Size(120, 20)
        Me.lblAddr3.Text = "Address 3"
        '
        'lblAddr2
        '
        Me.lblAddr2.Location = New System.Drawing.Point(300, 239)
        Me.lblAddr2.Name = "lblAddr2"
        Me.lblAddr2.Size = New System.Drawing.Size(120, 20)
        Me.lblAddr2.Text = "Address 2"
        '
        'cmdDeductorCancel
        '
        Me.cmdDeductorCancel.Location = New System.Drawing.Point(356, 602)
        Me.cmdDeductorCancel.Name = "cmdDeductorCancel"
        Me.cmdDeductorCancel.Size = New System.Drawing.Size(110, 27)
        Me.cmdDeductorCancel.TabIndex = 59
        Me.cmdDeductorCancel.Text = "Cancel"
        '
        'cmdAddUpdateDeductor1
        '
        Me.cmdAddUpdateDeductor1.Location = New System.Drawing.Point(124, 602)
        Me.cmdAddUpdateDeductor1.Name = "cmdAddUpdateDeductor1"
        Me.cmdAddUpdateDeductor1.Size = New System.Drawing.Size(110, 27)
        Me.cmdAddUpdateDeductor1.TabIndex = 60
        Me.cmdAddUpdateDeductor1.Text = "Add / Update"
        '
        'mskDOB
        '
        Me.mskDOB.Location = New System.Drawing.Point(718, 158)
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(100, 21)
        Me.mskDOB.TabIndex = 61
        Me.mskDOB.Mask = "00/00/0000"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(426, 239)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress2.TabIndex = 62
        '
        'txtPAN
        '
        Me.txtPAN.Location = New System.Drawing.Point(134, 185)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(160, 21)
        Me.txtPAN.TabIndex = 63
        '
        'sprBank
        '
        Me.sprBank.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBank_Sheet1})
        Me.sprBank.ContextMenuStrip = Me.cnxtMain
        Me.sprBank.Location = New System.Drawing.Point(8, 20)
        Me.sprBank.Name = "sprBank"
        Me.sprBank.Size = New System.Drawing.Size(666, 144)
        Me.sprBank.TabIndex = 64
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(592, 77)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(120, 20)
        Me.lblGroup.Text = "Group"
        '
        'txtTAN
        '
        Me.txtTAN.Location = New System.Drawing.Point(426, 185)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(160, 21)
        Me.txtTAN.TabIndex = 66
        '
        'lblDTAN
        '
        Me.lblDTAN.Location = New System.Drawing.Point(300, 185)
        Me.lblDTAN.Name = "lblDTAN"
        Me.lblDTAN.Size = New System.Drawing.Size(120, 20)
        Me.lblDTAN.Text = "TAN"
        '
        'lblTDSCircle
        '
        Me.lblTDSCircle.Location = New System.Drawing.Point(8, 212)
        Me.lblTDSCircle.Name = "lblTDSCircle"
        Me.lblTDSCircle.Size = New System.Drawing.Size(120, 20)
        Me.lblTDSCircle.Text = "TDS Circle / Ward"
        '
        'lblSex
        '
        Me.lblSex.Location = New System.Drawing.Point(300, 158)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(120, 20)
        Me.lblSex.Text = "Sex"
        '
        'lblFormationDate
        '
        Me.lblFormationDate.Location = New System.Drawing.Point(592, 158)
        Me.lblFormationDate.Name = "lblFormationDate"
        Me.lblFormationDate.Size = New System.Drawing.Size(120, 20)
        Me.lblFormationDate.Text = "Date of Formation"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(426, 510)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(160, 21)
        Me.txtEmail.TabIndex = 71
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(300, 510)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(120, 20)
        Me.lblEmail.Text = "E-mail"
        '
        'txtDesignation
        '
        Me.txtDesignation.Location = New System.Drawing.Point(718, 131)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(160, 21)
        Me.txtDesignation.TabIndex = 73
        '
        'lblDesignation
        '
        Me.lblDesignation.Location = New System.Drawing.Point(592, 131)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(120, 20)
        Me.lblDesignation.Text = "Designation"
        '
        'txtCellNo
        '
        Me.txtCellNo.Location = New System.Drawing.Point(134, 510)
        Me.txtCellNo.Name = "txtCellNo"
        Me.txtCellNo.Size = New System.Drawing.Size(160, 21)
        Me.txtCellNo.TabIndex = 75
        '
        'lblcellNo
        '
        Me.lblcellNo.Location = New System.Drawing.Point(8, 510)
        Me.lblcellNo.Name = "lblcellNo"
        Me.lblcellNo.Size = New System.Drawing.Size(120, 20)
        Me.lblcellNo.Text = "Cell No."
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(774, 483)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(104, 21)
        Me.txtPhone.TabIndex = 77
        '
        'txtSTDCode
        '
        Me.txtSTDCode.Location = New System.Drawing.Point(718, 483)
        Me.txtSTDCode.Name = "txtSTDCode"
        Me.txtSTDCode.Size = New System.Drawing.Size(50, 21)
        Me.txtSTDCode.TabIndex = 78
        '
        'txtPIN
        '
        Me.txtPIN.Location = New System.Drawing.Point(426, 483)
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(160, 21)
        Me.txtPIN.TabIndex = 79
        '
        'lblPIN
        '
        Me.lblPIN.Location = New System.Drawing.Point(300, 483)
        Me.lblPIN.Name = "lblPIN"
        Me.lblPIN.Size = New System.Drawing.Size(120, 20)
        Me.lblPIN.Text = "PIN"
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(8, 483)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(120, 20)
        Me.lblState.Text = "State"
        '
        'sprBranchInfo_Sheet1
        '
        Me.sprBranchInfo_Sheet1.Reset()
        Me.sprBranchInfo_Sheet1.SheetName = "Sheet1"
        Me.sprBranchInfo_Sheet1.ColumnCount = 16
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Branch Name"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Location"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Branch Code"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "State"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Responsible Person"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Designation"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Flat No."
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Building Name"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Road"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Area"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Town"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "PIN"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "STD"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Phone No."
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "E-mail"
        Me.sprBranchInfo_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Branch State"
        '
        'sprBank_Sheet1
        '
        Me.sprBank_Sheet1.Reset()
        Me.sprBank_Sheet1.SheetName = "Sheet1"
        Me.sprBank_Sheet1.ColumnCount = 7
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Bank Name"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch Name"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Account Type"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "BSR Code"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "MICR Code"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ECS"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Account No."
        '
        'txtDistrict
        '
        Me.txtDistrict.Location = New System.Drawing.Point(718, 456)
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.Size = New System.Drawing.Size(160, 21)
        Me.txtDistrict.TabIndex = 84
        '
        'lblDistrict
        '
        Me.lblDistrict.Location = New System.Drawing.Point(592, 456)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Size = New System.Drawing.Size(120, 20)
        Me.lblDistrict.Text = "District"
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(300, 456)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(120, 20)
        Me.lblCity.Text = "City"
        '
        'txtAddress4
        '
        Me.txtAddress4.Location = New System.Drawing.Point(134, 456)
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress4.TabIndex = 87
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(718, 239)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress3.TabIndex = 88
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(134, 239)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress1.TabIndex = 89
        '
        'lblAdrr1
        '
        Me.lblAdrr1.Location = New System.Drawing.Point(8, 239)
        Me.lblAdrr1.Name = "lblAdrr1"
        Me.lblAdrr1.Size = New System.Drawing.Size(120, 20)
        Me.lblAdrr1.Text = "Address 1"
        '
        'lblPrFatherName
        '
        Me.lblPrFatherName.Location = New System.Drawing.Point(8, 131)
        Me.lblPrFatherName.Name = "lblPrFatherName"
        Me.lblPrFatherName.Size = New System.Drawing.Size(120, 20)
        Me.lblPrFatherName.Text = "Father's Name"
        '
        'txtPRFatherName
        '
        Me.txtPRFatherName.Location = New System.Drawing.Point(134, 131)
        Me.txtPRFatherName.Name = "txtPRFatherName"
        Me.txtPRFatherName.Size = New System.Drawing.Size(160, 21)
        Me.txtPRFatherName.TabIndex = 92
        '
        'txtFatherName
        '
        Me.txtFatherName.Location = New System.Drawing.Point(426, 131)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(160, 21)
        Me.txtFatherName.TabIndex = 93
        '
        'lblAuthPerson
        '
        Me.lblAuthPerson.Location = New System.Drawing.Point(300, 131)
        Me.lblAuthPerson.Name = "lblAuthPerson"
        Me.lblAuthPerson.Size = New System.Drawing.Size(120, 20)
        Me.lblAuthPerson.Text = "Responsible Person"
        '
        'lblResStatus
        '
        Me.lblResStatus.Location = New System.Drawing.Point(8, 158)
        Me.lblResStatus.Name = "lblResStatus"
        Me.lblResStatus.Size = New System.Drawing.Size(120, 20)
        Me.lblResStatus.Text = "Residential Status"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(718, 104)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(160, 21)
        Me.txtLastName.TabIndex = 96
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(426, 104)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(160, 21)
        Me.txtMiddleName.TabIndex = 97
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(134, 104)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(160, 21)
        Me.txtFirstName.TabIndex = 98
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(8, 104)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(120, 20)
        Me.lblFirstName.Text = "Name"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(592, 50)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(120, 20)
        Me.lblStatus.Text = "Status"
        '
        'lblPan
        '
        Me.lblPan.Location = New System.Drawing.Point(8, 185)
        Me.lblPan.Name = "lblPan"
        Me.lblPan.Size = New System.Drawing.Size(120, 20)
        Me.lblPan.Text = "PAN"
        '
        'cboStatus
        '
        Me.cboStatus.Location = New System.Drawing.Point(718, 50)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(160, 21)
        Me.cboStatus.TabIndex = 102
        Me.cboStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Foreign Company"})
        '
        'cboWard
        '
        Me.cboWard.Location = New System.Drawing.Point(134, 212)
        Me.cboWard.Name = "cboWard"
        Me.cboWard.Size = New System.Drawing.Size(160, 21)
        Me.cboWard.TabIndex = 103
        '
        'cbodeductorType
        '
        Me.cbodeductorType.Location = New System.Drawing.Point(426, 50)
        Me.cbodeductorType.Name = "cbodeductorType"
        Me.cbodeductorType.Size = New System.Drawing.Size(160, 21)
        Me.cbodeductorType.TabIndex = 104
        Me.cbodeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbodeductorType.Items.AddRange(New Object() {"Government", "Others"})
        '
        'cboResStatus
        '
        Me.cboResStatus.Location = New System.Drawing.Point(134, 158)
        Me.cboResStatus.Name = "cboResStatus"
        Me.cboResStatus.Size = New System.Drawing.Size(160, 21)
        Me.cboResStatus.TabIndex = 105
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        '
        'cboSex
        '
        Me.cboSex.Location = New System.Drawing.Point(426, 158)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(160, 21)
        Me.cboSex.TabIndex = 106
        Me.cboSex.Items.AddRange(New Object() {"Male", "Female"})
        '
        'cboState
        '
        Me.cboState.Location = New System.Drawing.Point(134, 483)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(160, 21)
        Me.cboState.TabIndex = 107
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        '
        'cboAssesseeGroup
        '
        Me.cboAssesseeGroup.Location = New System.Drawing.Point(718, 77)
        Me.cboAssesseeGroup.Name = "cboAssesseeGroup"
        Me.cboAssesseeGroup.Size = New System.Drawing.Size(160, 21)
        Me.cboAssesseeGroup.TabIndex = 108
        '
        'cboOfficeType
        '
        Me.cboOfficeType.Location = New System.Drawing.Point(134, 77)
        Me.cboOfficeType.Name = "cboOfficeType"
        Me.cboOfficeType.Size = New System.Drawing.Size(160, 21)
        Me.cboOfficeType.TabIndex = 109
        Me.cboOfficeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOfficeType.Items.AddRange(New Object() {"Head Office", "Branch Office", "Other Office"})
        '
        'cboCity
        '
        Me.cboCity.Location = New System.Drawing.Point(426, 456)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(160, 21)
        Me.cboCity.TabIndex = 110
        '
        'cboHeadOfficeList
        '
        Me.cboHeadOfficeList.Location = New System.Drawing.Point(426, 77)
        Me.cboHeadOfficeList.Name = "cboHeadOfficeList"
        Me.cboHeadOfficeList.Size = New System.Drawing.Size(160, 21)
        Me.cboHeadOfficeList.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(592, 510)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'cmdUpdateDeductor1
        '
        Me.cmdUpdateDeductor1.Location = New System.Drawing.Point(240, 602)
        Me.cmdUpdateDeductor1.Name = "cmdUpdateDeductor1"
        Me.cmdUpdateDeductor1.Size = New System.Drawing.Size(110, 27)
        Me.cmdUpdateDeductor1.TabIndex = 113
        Me.cmdUpdateDeductor1.Text = "Update"
        '
        'cmdNewDeductor
        '
        Me.cmdNewDeductor.Location = New System.Drawing.Point(8, 602)
        Me.cmdNewDeductor.Name = "cmdNewDeductor"
        Me.cmdNewDeductor.Size = New System.Drawing.Size(110, 27)
        Me.cmdNewDeductor.TabIndex = 114
        Me.cmdNewDeductor.Text = "New"
        '
        'lblOrganisationName
        '
        Me.lblOrganisationName.Location = New System.Drawing.Point(8, 20)
        Me.lblOrganisationName.Name = "lblOrganisationName"
        Me.lblOrganisationName.Size = New System.Drawing.Size(880, 24)
        Me.lblOrganisationName.Text = "Organisation Details"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOrganisationSettings)
        Me.GroupBox1.Controls.Add(Me.btnDeductorSalaryStructure)
        Me.GroupBox1.Controls.Add(Me.btnTDSAuthorityDetails)
        Me.GroupBox1.Controls.Add(Me.btnDeductorPFESICDetails)
        Me.GroupBox1.Controls.Add(Me.btnDeductorPTRegDetails)
        Me.GroupBox1.Controls.Add(Me.btnDeductorPayStructure)
        Me.GroupBox1.Controls.Add(Me.btnAttPayDetails)
        Me.GroupBox1.Controls.Add(Me.btnSalaryTDS)
        Me.GroupBox1.Controls.Add(Me.btnAttendanceAllowanceSlab)
        Me.GroupBox1.Controls.Add(Me.btnLoadAttendanceMachineLogs)
        Me.GroupBox1.Controls.Add(Me.chkAutoDownloadAttendance)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 748)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1178, 88)
        '
        'lblGroupName
        '
        Me.lblGroupName.Location = New System.Drawing.Point(8, 38)
        Me.lblGroupName.Name = "lblGroupName"
        Me.lblGroupName.Size = New System.Drawing.Size(280, 20)
        '
        'lblTotalListNo
        '
        Me.lblTotalListNo.Location = New System.Drawing.Point(8, 544)
        Me.lblTotalListNo.Name = "lblTotalListNo"
        Me.lblTotalListNo.Size = New System.Drawing.Size(280, 20)
        '
        'sprSubBranchDetails_Sheet1
        '
        Me.sprSubBranchDetails_Sheet1.Reset()
        Me.sprSubBranchDetails_Sheet1.SheetName = "Sheet1"
        Me.sprSubBranchDetails_Sheet1.ColumnCount = 6
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Branch Name"
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch Location"
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Sub-Branch Code"
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "State"
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Responsible Person"
        Me.sprSubBranchDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Address"
        '
        'sprWorkingLocation
        '
        Me.sprWorkingLocation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWorkingLocation_Sheet1})
        Me.sprWorkingLocation.ContextMenuStrip = Me.cnxtMain
        Me.sprWorkingLocation.Location = New System.Drawing.Point(8, 20)
        Me.sprWorkingLocation.Name = "sprWorkingLocation"
        Me.sprWorkingLocation.Size = New System.Drawing.Size(666, 144)
        Me.sprWorkingLocation.TabIndex = 120
        '
        'sprWorkingLocation_Sheet1
        '
        Me.sprWorkingLocation_Sheet1.Reset()
        Me.sprWorkingLocation_Sheet1.SheetName = "Sheet1"
        Me.sprWorkingLocation_Sheet1.ColumnCount = 2
        Me.sprWorkingLocation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Unit"
        Me.sprWorkingLocation_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Unit Description"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblOrgHeading)
        Me.Panel1.Controls.Add(Me.lblGroupName)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.cboSearchBy)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.cmdFind)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cboSearchOfficeType)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboSEarchGroup)
        Me.Panel1.Controls.Add(Me.lstAssesseeDisplay)
        Me.Panel1.Controls.Add(Me.lblTotalListNo)
        Me.Panel1.Controls.Add(Me.picOrganisation)
        Me.Panel1.Controls.Add(Me.picEmployee)
        Me.Panel1.Controls.Add(Me.picDeductee)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox10)
        Me.Panel1.Controls.Add(Me.PictureBox12)
        Me.Panel1.Controls.Add(Me.PictureBox14)
        Me.Panel1.Controls.Add(Me.PictureBox18)
        Me.Panel1.Controls.Add(Me.PictureBox20)
        Me.Panel1.Controls.Add(Me.PictureBox24)
        Me.Panel1.Controls.Add(Me.PictureBox28)
        Me.Panel1.Controls.Add(Me.PictureBox29)
        Me.Panel1.Controls.Add(Me.PictureBox32)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 734)
        '
        'chkUnregisteredFirm
        '
        Me.chkUnregisteredFirm.Location = New System.Drawing.Point(592, 212)
        Me.chkUnregisteredFirm.Name = "chkUnregisteredFirm"
        Me.chkUnregisteredFirm.Size = New System.Drawing.Size(170, 20)
        Me.chkUnregisteredFirm.TabIndex = 123
        Me.chkUnregisteredFirm.Text = "Unregistered Firm"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteOrganisation, Me.mnuPrintOrganisation})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'mnuDeleteOrganisation
        '
        Me.mnuDeleteOrganisation.Name = "mnuDeleteOrganisation"
        Me.mnuDeleteOrganisation.Text = "Delete Organisation"
        '
        'mnuPrintOrganisation
        '
        Me.mnuPrintOrganisation.Name = "mnuPrintOrganisation"
        Me.mnuPrintOrganisation.Text = "Print Organisation Details"
        '
        'chkAutoDownloadAttendance
        '
        Me.chkAutoDownloadAttendance.Location = New System.Drawing.Point(400, 53)
        Me.chkAutoDownloadAttendance.Name = "chkAutoDownloadAttendance"
        Me.chkAutoDownloadAttendance.Size = New System.Drawing.Size(220, 20)
        Me.chkAutoDownloadAttendance.TabIndex = 127
        Me.chkAutoDownloadAttendance.Text = "Auto Download Attendance"
        Me.chkAutoDownloadAttendance.Visible = False
        '
        'timAttendanceMachineConnected
        '
        Me.timAttendanceMachineConnected.Interval = 60000
        '
        'OpenFileDialog1
        '
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(592, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "TAN Reg. No."
        '
        'txtTANRegNo
        '
        Me.txtTANRegNo.Location = New System.Drawing.Point(718, 185)
        Me.txtTANRegNo.Name = "txtTANRegNo"
        Me.txtTANRegNo.Size = New System.Drawing.Size(160, 21)
        Me.txtTANRegNo.TabIndex = 131
        '
        'lstAssesseeDisplay
        '
        Me.lstAssesseeDisplay.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lstAssesseeDisplay.Location = New System.Drawing.Point(8, 201)
        Me.lstAssesseeDisplay.Name = "lstAssesseeDisplay"
        Me.lstAssesseeDisplay.Size = New System.Drawing.Size(279, 337)
        Me.lstAssesseeDisplay.View = System.Windows.Forms.View.Details
        Me.lstAssesseeDisplay.FullRowSelect = True
        Me.lstAssesseeDisplay.HideSelection = False
        Me.lstAssesseeDisplay.TabIndex = 132
        Me.lstAssesseeDisplay.MultiSelect = False
        '
        'btnAttendanceAllowanceSlab
        '
        Me.btnAttendanceAllowanceSlab.Location = New System.Drawing.Point(8, 53)
        Me.btnAttendanceAllowanceSlab.Name = "btnAttendanceAllowanceSlab"
        Me.btnAttendanceAllowanceSlab.Size = New System.Drawing.Size(180, 27)
        Me.btnAttendanceAllowanceSlab.TabIndex = 133
        Me.btnAttendanceAllowanceSlab.Text = "Attendance Allowance Slab"
        Me.btnAttendanceAllowanceSlab.Visible = False
        '
        'grpCorporateOfficeAndBranchDetails
        '
        Me.grpCorporateOfficeAndBranchDetails.Controls.Add(Me.sprBranchInfo)
        Me.grpCorporateOfficeAndBranchDetails.Controls.Add(Me.sprSubBranchDetails)
        Me.grpCorporateOfficeAndBranchDetails.Location = New System.Drawing.Point(0, 280)
        Me.grpCorporateOfficeAndBranchDetails.Name = "grpCorporateOfficeAndBranchDetails"
        Me.grpCorporateOfficeAndBranchDetails.Size = New System.Drawing.Size(682, 172)
        Me.grpCorporateOfficeAndBranchDetails.Text = "Corporate Office and Branch Details"
        '
        'grpWorkingLocation
        '
        Me.grpWorkingLocation.Controls.Add(Me.sprWorkingLocation)
        Me.grpWorkingLocation.Location = New System.Drawing.Point(0, 280)
        Me.grpWorkingLocation.Name = "grpWorkingLocation"
        Me.grpWorkingLocation.Size = New System.Drawing.Size(682, 172)
        Me.grpWorkingLocation.Text = "Working Locations"
        Me.grpWorkingLocation.Visible = False
        '
        'grpBank
        '
        Me.grpBank.Controls.Add(Me.sprBank)
        Me.grpBank.Location = New System.Drawing.Point(0, 280)
        Me.grpBank.Name = "grpBank"
        Me.grpBank.Size = New System.Drawing.Size(682, 172)
        Me.grpBank.Text = "Bank Details"
        Me.grpBank.Visible = False
        '
        'radBankDetails
        '
        Me.radBankDetails.Location = New System.Drawing.Point(184, 635)
        Me.radBankDetails.Name = "radBankDetails"
        Me.radBankDetails.Size = New System.Drawing.Size(170, 20)
        Me.radBankDetails.TabIndex = 137
        Me.radBankDetails.Text = "Bank Details"
        '
        'radCorpOfficeAndBranchDetails
        '
        Me.radCorpOfficeAndBranchDetails.Location = New System.Drawing.Point(8, 635)
        Me.radCorpOfficeAndBranchDetails.Name = "radCorpOfficeAndBranchDetails"
        Me.radCorpOfficeAndBranchDetails.Size = New System.Drawing.Size(170, 20)
        Me.radCorpOfficeAndBranchDetails.TabIndex = 138
        Me.radCorpOfficeAndBranchDetails.Checked = True
        Me.radCorpOfficeAndBranchDetails.Text = "Corporate Office and Branches"
        '
        'radLoginDetails
        '
        Me.radLoginDetails.Location = New System.Drawing.Point(536, 635)
        Me.radLoginDetails.Name = "radLoginDetails"
        Me.radLoginDetails.Size = New System.Drawing.Size(170, 20)
        Me.radLoginDetails.TabIndex = 139
        Me.radLoginDetails.Text = "PF / ESIC Login"
        '
        'radWorkingLocation
        '
        Me.radWorkingLocation.Location = New System.Drawing.Point(360, 635)
        Me.radWorkingLocation.Name = "radWorkingLocation"
        Me.radWorkingLocation.Size = New System.Drawing.Size(170, 20)
        Me.radWorkingLocation.TabIndex = 140
        Me.radWorkingLocation.Text = "Working Locations"
        '
        'grpLoginDetails
        '
        Me.grpLoginDetails.Controls.Add(Me.Label3)
        Me.grpLoginDetails.Controls.Add(Me.txtPFLogin)
        Me.grpLoginDetails.Controls.Add(Me.Label5)
        Me.grpLoginDetails.Controls.Add(Me.txtPFPassword)
        Me.grpLoginDetails.Controls.Add(Me.Label8)
        Me.grpLoginDetails.Controls.Add(Me.txtESICLogin)
        Me.grpLoginDetails.Controls.Add(Me.Label9)
        Me.grpLoginDetails.Controls.Add(Me.txtESICPassword)
        Me.grpLoginDetails.Location = New System.Drawing.Point(0, 280)
        Me.grpLoginDetails.Name = "grpLoginDetails"
        Me.grpLoginDetails.Size = New System.Drawing.Size(594, 76)
        Me.grpLoginDetails.Text = "PF / ESIC Login Details"
        Me.grpLoginDetails.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Text = "PF Login"
        '
        'txtPFLogin
        '
        Me.txtPFLogin.Location = New System.Drawing.Point(134, 20)
        Me.txtPFLogin.Name = "txtPFLogin"
        Me.txtPFLogin.Size = New System.Drawing.Size(160, 21)
        Me.txtPFLogin.TabIndex = 143
        '
        'txtPFPassword
        '
        Me.txtPFPassword.Location = New System.Drawing.Point(426, 20)
        Me.txtPFPassword.Name = "txtPFPassword"
        Me.txtPFPassword.Size = New System.Drawing.Size(160, 21)
        Me.txtPFPassword.TabIndex = 144
        Me.txtPFPassword.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(300, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Text = "PF Password"
        '
        'txtESICPassword
        '
        Me.txtESICPassword.Location = New System.Drawing.Point(426, 47)
        Me.txtESICPassword.Name = "txtESICPassword"
        Me.txtESICPassword.Size = New System.Drawing.Size(160, 21)
        Me.txtESICPassword.TabIndex = 146
        Me.txtESICPassword.UseSystemPasswordChar = True
        '
        'txtESICLogin
        '
        Me.txtESICLogin.Location = New System.Drawing.Point(134, 47)
        Me.txtESICLogin.Name = "txtESICLogin"
        Me.txtESICLogin.Size = New System.Drawing.Size(160, 21)
        Me.txtESICLogin.TabIndex = 147
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        Me.Label8.Text = "ESIC Login"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(300, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        Me.Label9.Text = "ESIC Password"
        '
        'lnkEPFQuickLink
        '
        Me.lnkEPFQuickLink.Location = New System.Drawing.Point(516, 576)
        Me.lnkEPFQuickLink.Name = "lnkEPFQuickLink"
        Me.lnkEPFQuickLink.Size = New System.Drawing.Size(160, 20)
        Me.lnkEPFQuickLink.TabIndex = 150
        Me.lnkEPFQuickLink.Text = "EPF Quick Links"
        '
        'btnLoadAttendanceMachineLogs
        '
        Me.btnLoadAttendanceMachineLogs.Location = New System.Drawing.Point(194, 53)
        Me.btnLoadAttendanceMachineLogs.Name = "btnLoadAttendanceMachineLogs"
        Me.btnLoadAttendanceMachineLogs.Size = New System.Drawing.Size(200, 27)
        Me.btnLoadAttendanceMachineLogs.TabIndex = 151
        Me.btnLoadAttendanceMachineLogs.Text = "Load Attendance Machine Logs"
        Me.btnLoadAttendanceMachineLogs.Visible = False
        '
        'lnkNotesOnPMGKY
        '
        Me.lnkNotesOnPMGKY.Location = New System.Drawing.Point(184, 576)
        Me.lnkNotesOnPMGKY.Name = "lnkNotesOnPMGKY"
        Me.lnkNotesOnPMGKY.Size = New System.Drawing.Size(160, 20)
        Me.lnkNotesOnPMGKY.TabIndex = 152
        Me.lnkNotesOnPMGKY.Text = "Notes on PMGKY"
        '
        'chkEligibleForPMGKY
        '
        Me.chkEligibleForPMGKY.Location = New System.Drawing.Point(8, 576)
        Me.chkEligibleForPMGKY.Name = "chkEligibleForPMGKY"
        Me.chkEligibleForPMGKY.Size = New System.Drawing.Size(170, 20)
        Me.chkEligibleForPMGKY.TabIndex = 153
        Me.chkEligibleForPMGKY.Text = "Eligible for PMGKY"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(350, 576)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(160, 20)
        Me.LinkLabel1.TabIndex = 154
        Me.LinkLabel1.Text = "Notes on ABRY"
        '
        'frmOrganisationIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1230, 844)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpDeductorInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOrganisationIndex"
        Me.Text = "Organisation Index"
        CType(Me.sprWorkingLocation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWorkingLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSubBranchDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBranchInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBranchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSubBranchDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoginDetails.ResumeLayout(False)
        Me.grpLoginDetails.PerformLayout()
        Me.grpBank.ResumeLayout(False)
        Me.grpBank.PerformLayout()
        Me.grpWorkingLocation.ResumeLayout(False)
        Me.grpWorkingLocation.PerformLayout()
        Me.grpCorporateOfficeAndBranchDetails.ResumeLayout(False)
        Me.grpCorporateOfficeAndBranchDetails.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        Me.cnxtMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
