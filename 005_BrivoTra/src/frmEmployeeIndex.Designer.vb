Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuAssesseeList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopySelectedEmployeeToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpdateNameAsperPAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkForSMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMSToSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMStoAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMSToMarked = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboSearchBranch = New System.Windows.Forms.ComboBox()
        Me.lblLastEmployeeAdded = New System.Windows.Forms.Label()
        Me.lblWorkStatus = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cboCompanyList = New System.Windows.Forms.ComboBox()
        Me.cboFlterCondition = New System.Windows.Forms.ComboBox()
        Me.cboFliterOn = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboSearchBy = New System.Windows.Forms.ComboBox()
        Me.cboNamePrefix = New System.Windows.Forms.ComboBox()
        Me.txtEmpFirstName = New System.Windows.Forms.TextBox()
        Me.lblELastName = New System.Windows.Forms.Label()
        Me.lblEmiddleName = New System.Windows.Forms.Label()
        Me.txtEmpLastName = New System.Windows.Forms.TextBox()
        Me.txtEmpMiddleName = New System.Windows.Forms.TextBox()
        Me.lblEFirstName = New System.Windows.Forms.Label()
        Me.lblAge = New System.Windows.Forms.Label()
        Me.mskEmpDOB = New System.Windows.Forms.MaskedTextBox()
        Me.lblESex = New System.Windows.Forms.Label()
        Me.lblEDOB = New System.Windows.Forms.Label()
        Me.lblFatherName = New System.Windows.Forms.Label()
        Me.txtEmpFatherName = New System.Windows.Forms.TextBox()
        Me.lblEResStatus = New System.Windows.Forms.Label()
        Me.txtRetirementAge = New System.Windows.Forms.TextBox()
        Me.lblRetirementAge = New System.Windows.Forms.Label()
        Me.lblWorkingAt = New System.Windows.Forms.Label()
        Me.lblEBranch = New System.Windows.Forms.Label()
        Me.txtEmpLeavingDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtempJoinDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblEClass = New System.Windows.Forms.Label()
        Me.lblEDept = New System.Windows.Forms.Label()
        Me.lblEleavingdate = New System.Windows.Forms.Label()
        Me.lblEjoinDate = New System.Windows.Forms.Label()
        Me.lblEdesignation = New System.Windows.Forms.Label()
        Me.cboEmpSex = New System.Windows.Forms.ComboBox()
        Me.cboEmpResStatus = New System.Windows.Forms.ComboBox()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboWorkingAt = New System.Windows.Forms.ComboBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.cboDesignation = New System.Windows.Forms.ComboBox()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.txtEAttPassword = New System.Windows.Forms.TextBox()
        Me.lblEmpPassword = New System.Windows.Forms.Label()
        Me.lblEAddr3 = New System.Windows.Forms.Label()
        Me.lblEAddr2 = New System.Windows.Forms.Label()
        Me.txtEmpEmail = New System.Windows.Forms.TextBox()
        Me.txtEmppassword = New System.Windows.Forms.TextBox()
        Me.lblEpassword = New System.Windows.Forms.Label()
        Me.lblEEmail = New System.Windows.Forms.Label()
        Me.txtEmpCellNo = New System.Windows.Forms.TextBox()
        Me.lblECell = New System.Windows.Forms.Label()
        Me.txtEmpPhone = New System.Windows.Forms.TextBox()
        Me.txtEmpSTDCode = New System.Windows.Forms.TextBox()
        Me.lblEPhone = New System.Windows.Forms.Label()
        Me.txtEmpPIN = New System.Windows.Forms.TextBox()
        Me.lblEPIN = New System.Windows.Forms.Label()
        Me.lblEState = New System.Windows.Forms.Label()
        Me.txtEmpDistrict = New System.Windows.Forms.TextBox()
        Me.lblEDistrict = New System.Windows.Forms.Label()
        Me.txtEmpCity = New System.Windows.Forms.TextBox()
        Me.lblECity = New System.Windows.Forms.Label()
        Me.txtEmpAddr3 = New System.Windows.Forms.TextBox()
        Me.txtEmpAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEmpAddr1 = New System.Windows.Forms.TextBox()
        Me.lblEAddr1 = New System.Windows.Forms.Label()
        Me.lblEmployementType = New System.Windows.Forms.Label()
        Me.lnkDeductions = New System.Windows.Forms.LinkLabel()
        Me.lblPayScaleRange = New System.Windows.Forms.Label()
        Me.cboPayscaleRange = New System.Windows.Forms.ComboBox()
        Me.lblPayscale = New System.Windows.Forms.Label()
        Me.mskPFApplicabledate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPfApplicableDate = New System.Windows.Forms.Label()
        Me.txtNameOnCheck = New System.Windows.Forms.TextBox()
        Me.lblNameOncard = New System.Windows.Forms.Label()
        Me.mskShiftDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblFromDate = New System.Windows.Forms.Label()
        Me.lblRotationPattern = New System.Windows.Forms.Label()
        Me.cboEmpState = New System.Windows.Forms.ComboBox()
        Me.cboEmployementType = New System.Windows.Forms.ComboBox()
        Me.txtEmployeeId = New System.Windows.Forms.TextBox()
        Me.lblempID = New System.Windows.Forms.Label()
        Me.lblEmpGroup = New System.Windows.Forms.Label()
        Me.txtEmpPAN = New System.Windows.Forms.TextBox()
        Me.lblEPAN = New System.Windows.Forms.Label()
        Me.cboEmpGroup = New System.Windows.Forms.ComboBox()
        Me.chkShiftApplicable = New System.Windows.Forms.CheckBox()
        Me.cmdCancel1 = New System.Windows.Forms.Button()
        Me.cmdAddUpdateEmployee1 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.sprYearlyPaymentSummary = New FarPoint.Win.Spread.FpSpread()
        Me.cnxtSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprYearlyPaymentSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnEmployeeOtherInformation = New System.Windows.Forms.Button()
        Me.btnOvertimeDetails = New System.Windows.Forms.Button()
        Me.btnEmployeeBankDetails = New System.Windows.Forms.Button()
        Me.btnEmployeeAdvanceDetails = New System.Windows.Forms.Button()
        Me.btnEmployeeLICDetails = New System.Windows.Forms.Button()
        Me.btnEmployeeLoanDetails = New System.Windows.Forms.Button()
        Me.btnEmployeeESICDetails = New System.Windows.Forms.Button()
        Me.btnEmployeePFDetails = New System.Windows.Forms.Button()
        Me.cboAssignWorkStatus = New System.Windows.Forms.ComboBox()
        Me.cboUpdateEmployee1 = New System.Windows.Forms.Button()
        Me.cmdAddEmployee1 = New System.Windows.Forms.Button()
        Me.grpEmpResidentialAddr = New System.Windows.Forms.GroupBox()
        Me.cboEmpResState = New System.Windows.Forms.ComboBox()
        Me.btnCopyAddrs = New System.Windows.Forms.Button()
        Me.txtEmpResPin = New System.Windows.Forms.TextBox()
        Me.txtEmpResDistrict = New System.Windows.Forms.TextBox()
        Me.txtEmpresCity = New System.Windows.Forms.TextBox()
        Me.txtEmpresAddr4 = New System.Windows.Forms.TextBox()
        Me.txtEmpResAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEmpResAddr3 = New System.Windows.Forms.TextBox()
        Me.txtEmpResAddr1 = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.grpPaymentModeandBankDetails = New System.Windows.Forms.GroupBox()
        Me.txtEmailMonths = New System.Windows.Forms.TextBox()
        Me.chkDoNotEmailPayslip = New System.Windows.Forms.CheckBox()
        Me.lnlCopyPayDate = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPaymentMadeOn = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkONHold = New System.Windows.Forms.CheckBox()
        Me.chkbyCheque = New System.Windows.Forms.CheckBox()
        Me.btnCancelEmpBankDetails = New System.Windows.Forms.Button()
        Me.btnSaveEmBankdetails = New System.Windows.Forms.Button()
        Me.chkByETransfer = New System.Windows.Forms.CheckBox()
        Me.chkByCash = New System.Windows.Forms.CheckBox()
        Me.sprEmpBankDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmpBankDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlEmployeeOtherInfo = New System.Windows.Forms.Panel()
        Me.grpRecruitementDetails = New System.Windows.Forms.GroupBox()
        Me.cboContractorName = New System.Windows.Forms.ComboBox()
        Me.cboRecruitementFrom = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprTrainingDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprTrainingDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCommissionToAgency = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblMaerialSupplied = New System.Windows.Forms.Label()
        Me.grpPreviousEmployementDetails = New System.Windows.Forms.GroupBox()
        Me.sprPreviousEmployementDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprPreviousEmployementDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtWorkProfile = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblRecruitementDetails = New System.Windows.Forms.Label()
        Me.lblEmergencyDetails = New System.Windows.Forms.Label()
        Me.lblPreviousEmployement = New System.Windows.Forms.Label()
        Me.lblQualificationDetails = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblOtherHeading = New System.Windows.Forms.Label()
        Me.btnEmployeeOtherCancel = New System.Windows.Forms.Button()
        Me.btnSaveEmployeeOtherInfo = New System.Windows.Forms.Button()
        Me.txtProjectWork = New System.Windows.Forms.TextBox()
        Me.grpMaerialSupplied = New System.Windows.Forms.GroupBox()
        Me.sprMaterialSuppli = New FarPoint.Win.Spread.FpSpread()
        Me.sprMaterialSuppli_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpEmergencyInfo = New System.Windows.Forms.GroupBox()
        Me.cboBloodGroup = New System.Windows.Forms.ComboBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.sprEmergencyInfo = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmergencyInfo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpEducationalInfo = New System.Windows.Forms.GroupBox()
        Me.sprEducationalInfo = New FarPoint.Win.Spread.FpSpread()
        Me.sprEducationalInfo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpDeductions = New System.Windows.Forms.GroupBox()
        Me.sprDeductions = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeductions_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.timBlinkAddUpdateButton = New System.Windows.Forms.Timer(Me.components)
        Me.timFrameExpand = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblEmployeeHeading = New System.Windows.Forms.Label()
        Me.EmployeeIndexToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboPaymentType = New System.Windows.Forms.ComboBox()
        Me.chkDoNotComputePT = New System.Windows.Forms.CheckBox()
        Me.cboWeeklyOff = New System.Windows.Forms.ComboBox()
        Me.sprFixedWeeklyOff = New FarPoint.Win.Spread.FpSpread()
        Me.sprFixedWeeklyOff_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprWeeklyOffDates = New FarPoint.Win.Spread.FpSpread()
        Me.sprWeeklyOffDates_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtMonthlyNote = New System.Windows.Forms.TextBox()
        Me.sprCopyEmpList = New FarPoint.Win.Spread.FpSpread()
        Me.sprCopyEmpList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprCopyCriteria = New FarPoint.Win.Spread.FpSpread()
        Me.sprCopyCriteria_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnExitCopyWeeklyOff = New System.Windows.Forms.Button()
        Me.btnSaveCopyLeave = New System.Windows.Forms.Button()
        Me.txtYear = New System.Windows.Forms.NumericUpDown()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.chkUseFlexibleWeeklyOff = New System.Windows.Forms.CheckBox()
        Me.chkUseFixedWeeklyOff = New System.Windows.Forms.CheckBox()
        Me.cboWeeklyOffDate = New System.Windows.Forms.ComboBox()
        Me.btnCopyWeeklyOff = New System.Windows.Forms.Button()
        Me.btnSaveWeeklyOff = New System.Windows.Forms.Button()
        Me.cboMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.btnOpenDocument = New System.Windows.Forms.Button()
        Me.btnDeleteDocument = New System.Windows.Forms.Button()
        Me.btnCloseDocument = New System.Windows.Forms.Button()
        Me.btnAddDoc = New System.Windows.Forms.Button()
        Me.chkDoNotComputeMLWF = New System.Windows.Forms.CheckBox()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.txtChilds = New System.Windows.Forms.TextBox()
        Me.butUpdateAllEmployeeInformation = New System.Windows.Forms.Button()
        Me.chkAttendBonus = New System.Windows.Forms.CheckBox()
        Me.picPhotoPath = New System.Windows.Forms.PictureBox()
        Me.picEmpResidentialAAddr = New System.Windows.Forms.PictureBox()
        Me.picDeleteEmployeePhoto = New System.Windows.Forms.PictureBox()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.picEmployeeCount = New System.Windows.Forms.PictureBox()
        Me.picDeductee = New System.Windows.Forms.PictureBox()
        Me.picOrganisation = New System.Windows.Forms.PictureBox()
        Me.mskEID = New System.Windows.Forms.MaskedTextBox()
        Me.txtEIDName = New System.Windows.Forms.TextBox()
        Me.mskAadharNo = New System.Windows.Forms.MaskedTextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtUAN = New System.Windows.Forms.TextBox()
        Me.txtEmpRemark = New System.Windows.Forms.TextBox()
        Me.txtAttendanceID = New System.Windows.Forms.TextBox()
        Me.btnWeeklyOff = New System.Windows.Forms.Button()
        Me.chkPhysicallyHandicapped = New System.Windows.Forms.CheckBox()
        Me.txtDisbilityPercent = New System.Windows.Forms.TextBox()
        Me.chkUnregisteredEmployee = New System.Windows.Forms.CheckBox()
        Me.txtEmployeeSrNo = New System.Windows.Forms.TextBox()
        Me.picEmployeeDocuments = New System.Windows.Forms.PictureBox()
        Me.txtCostCenterName = New System.Windows.Forms.TextBox()
        Me.txtCostCenterNo = New System.Windows.Forms.TextBox()
        Me.mskProbationDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskConfirmationDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtAadhaarNo = New System.Windows.Forms.TextBox()
        Me.txtAadhaarName = New System.Windows.Forms.TextBox()
        Me.chkABRYEligible = New System.Windows.Forms.CheckBox()
        Me.cboRotationPattern1 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.lblWeeklyOff = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lstAssesseeDisplay = New System.Windows.Forms.ListView()
        Me.picEmployee = New System.Windows.Forms.PictureBox()
        Me.lblEmployeeCount = New System.Windows.Forms.Label()
        Me.pnlWeeklyOff = New System.Windows.Forms.Panel()
        Me.grpCopyCriteria = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnWeeklyOffClose = New System.Windows.Forms.Button()
        Me.lblWeeklyOffDefinition = New System.Windows.Forms.Label()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.pnlDocumentAttatched = New System.Windows.Forms.Panel()
        Me.lstDocList = New System.Windows.Forms.ListView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.picEmployeePhoto = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAppointmentLetter = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblEmpRemark = New System.Windows.Forms.Label()
        Me.lblEmpAttID = New System.Windows.Forms.Label()
        Me.lblSrNo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCostCenterName = New System.Windows.Forms.Label()
        Me.lblCostCenterNo = New System.Windows.Forms.Label()
        Me.lblProbationDate = New System.Windows.Forms.Label()
        Me.lblConfrmationDate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.mnuAssesseeList.SuspendLayout()
        CType(Me.sprYearlyPaymentSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtSpread.SuspendLayout()
        CType(Me.sprYearlyPaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEmpResidentialAddr.SuspendLayout()
        Me.grpPaymentModeandBankDetails.SuspendLayout()
        CType(Me.sprEmpBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmpBankDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEmployeeOtherInfo.SuspendLayout()
        Me.grpRecruitementDetails.SuspendLayout()
        CType(Me.sprTrainingDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTrainingDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPreviousEmployementDetails.SuspendLayout()
        CType(Me.sprPreviousEmployementDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPreviousEmployementDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.grpMaerialSupplied.SuspendLayout()
        CType(Me.sprMaterialSuppli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMaterialSuppli_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEmergencyInfo.SuspendLayout()
        CType(Me.sprEmergencyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmergencyInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEducationalInfo.SuspendLayout()
        CType(Me.sprEducationalInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEducationalInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeductions.SuspendLayout()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFixedWeeklyOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFixedWeeklyOff_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWeeklyOffDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWeeklyOffDates_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCopyEmpList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCopyEmpList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCopyCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCopyCriteria_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPhotoPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmpResidentialAAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteEmployeePhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmployeeCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmployeeDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWeeklyOff.SuspendLayout()
        Me.grpCopyCriteria.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlDocumentAttatched.SuspendLayout()
        CType(Me.picEmployeePhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuAssesseeList
        '
        Me.mnuAssesseeList.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuAssesseeList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopySelectedEmployeeToToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuUpdateNameAsperPAN, Me.DeleteAllEmployeesToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuMarkForSMS, Me.mnuSendSMSToSelected, Me.mnuSendSMStoAll, Me.mnuSendSMSToMarked})
        Me.mnuAssesseeList.Name = "mnuAssesseeList"
        Me.mnuAssesseeList.Size = New System.Drawing.Size(317, 170)
        '
        'CopySelectedEmployeeToToolStripMenuItem
        '
        Me.CopySelectedEmployeeToToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopySelectedEmployeeToToolStripMenuItem.Name = "CopySelectedEmployeeToToolStripMenuItem"
        Me.CopySelectedEmployeeToToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.CopySelectedEmployeeToToolStripMenuItem.Text = "Copy selected Employee to "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(313, 6)
        '
        'mnuUpdateNameAsperPAN
        '
        Me.mnuUpdateNameAsperPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUpdateNameAsperPAN.Name = "mnuUpdateNameAsperPAN"
        Me.mnuUpdateNameAsperPAN.Size = New System.Drawing.Size(316, 22)
        Me.mnuUpdateNameAsperPAN.Text = "Update Name as per PAN registered"
        '
        'DeleteAllEmployeesToolStripMenuItem
        '
        Me.DeleteAllEmployeesToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteAllEmployeesToolStripMenuItem.Name = "DeleteAllEmployeesToolStripMenuItem"
        Me.DeleteAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.DeleteAllEmployeesToolStripMenuItem.Text = "Delete All Employees"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(313, 6)
        '
        'mnuMarkForSMS
        '
        Me.mnuMarkForSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMarkForSMS.Name = "mnuMarkForSMS"
        Me.mnuMarkForSMS.Size = New System.Drawing.Size(316, 22)
        Me.mnuMarkForSMS.Text = "Mark / Unmark for SMS"
        '
        'mnuSendSMSToSelected
        '
        Me.mnuSendSMSToSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSendSMSToSelected.Name = "mnuSendSMSToSelected"
        Me.mnuSendSMSToSelected.Size = New System.Drawing.Size(316, 22)
        Me.mnuSendSMSToSelected.Text = "Send SMS "
        '
        'mnuSendSMStoAll
        '
        Me.mnuSendSMStoAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSendSMStoAll.Name = "mnuSendSMStoAll"
        Me.mnuSendSMStoAll.Size = New System.Drawing.Size(316, 22)
        Me.mnuSendSMStoAll.Text = "Send SMS to All"
        '
        'mnuSendSMSToMarked
        '
        Me.mnuSendSMSToMarked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSendSMSToMarked.Name = "mnuSendSMSToMarked"
        Me.mnuSendSMSToMarked.Size = New System.Drawing.Size(316, 22)
        Me.mnuSendSMSToMarked.Text = "Send SMS to Marked"
        '
        'cboSearchBranch
        '
        Me.cboSearchBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBranch.DropDownWidth = 500
        Me.cboSearchBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchBranch.ForeColor = System.Drawing.Color.Black
        Me.cboSearchBranch.FormattingEnabled = True
        Me.cboSearchBranch.Location = New System.Drawing.Point(77, 42)
        Me.cboSearchBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchBranch.Name = "cboSearchBranch"
        Me.cboSearchBranch.Size = New System.Drawing.Size(303, 25)
        Me.cboSearchBranch.TabIndex = 93
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboSearchBranch, "Branch List of Selected Organisation / Company")
        '
        'lblLastEmployeeAdded
        '
        Me.lblLastEmployeeAdded.BackColor = System.Drawing.Color.Transparent
        Me.lblLastEmployeeAdded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastEmployeeAdded.ForeColor = System.Drawing.Color.Blue
        Me.lblLastEmployeeAdded.Location = New System.Drawing.Point(5, 684)
        Me.lblLastEmployeeAdded.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastEmployeeAdded.Name = "lblLastEmployeeAdded"
        Me.lblLastEmployeeAdded.Size = New System.Drawing.Size(387, 48)
        Me.lblLastEmployeeAdded.TabIndex = 101
        Me.lblLastEmployeeAdded.Text = "Last Employee Added"
        Me.lblLastEmployeeAdded.Visible = False
        '
        'lblWorkStatus
        '
        Me.lblWorkStatus.AutoSize = True
        Me.lblWorkStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWorkStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkStatus.ForeColor = System.Drawing.Color.Black
        Me.lblWorkStatus.Location = New System.Drawing.Point(32, 529)
        Me.lblWorkStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorkStatus.Name = "lblWorkStatus"
        Me.lblWorkStatus.Size = New System.Drawing.Size(197, 17)
        Me.lblWorkStatus.TabIndex = 99
        Me.lblWorkStatus.Text = "Work Status (F.Y. 2008-2009)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(5, 48)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 17)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "By"
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(68, 16)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(277, 22)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = "Search Text"
        '
        'cboCompanyList
        '
        Me.cboCompanyList.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboCompanyList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompanyList.DropDownWidth = 550
        Me.cboCompanyList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompanyList.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboCompanyList.FormattingEnabled = True
        Me.cboCompanyList.Location = New System.Drawing.Point(5, 14)
        Me.cboCompanyList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCompanyList.Name = "cboCompanyList"
        Me.cboCompanyList.Size = New System.Drawing.Size(376, 25)
        Me.cboCompanyList.TabIndex = 94
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboCompanyList, "Organisation / Company List . Select the Organisation to view List of Employees." &
                "")
        '
        'cboFlterCondition
        '
        Me.cboFlterCondition.DropDownHeight = 120
        Me.cboFlterCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlterCondition.DropDownWidth = 180
        Me.cboFlterCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFlterCondition.ForeColor = System.Drawing.Color.Black
        Me.cboFlterCondition.FormattingEnabled = True
        Me.cboFlterCondition.IntegralHeight = False
        Me.cboFlterCondition.Items.AddRange(New Object() {"Working At", "Group", "Class", "Department", "Designation", "Employement Type", "Working Status", "Left Employee", "PF Applicable Employees", "PF Not Applicable Employees", "Overtime Applicable Employees", "Gender", "BirthDay"})
        Me.cboFlterCondition.Location = New System.Drawing.Point(76, 74)
        Me.cboFlterCondition.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFlterCondition.MaxDropDownItems = 12
        Me.cboFlterCondition.Name = "cboFlterCondition"
        Me.cboFlterCondition.Size = New System.Drawing.Size(108, 25)
        Me.cboFlterCondition.TabIndex = 114
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboFlterCondition, "Select the Filed on which you want to Filter the Employee.")
        '
        'cboFliterOn
        '
        Me.cboFliterOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFliterOn.DropDownWidth = 250
        Me.cboFliterOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFliterOn.ForeColor = System.Drawing.Color.Black
        Me.cboFliterOn.FormattingEnabled = True
        Me.cboFliterOn.Location = New System.Drawing.Point(221, 74)
        Me.cboFliterOn.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFliterOn.Name = "cboFliterOn"
        Me.cboFliterOn.Size = New System.Drawing.Size(159, 25)
        Me.cboFliterOn.TabIndex = 115
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboFliterOn, "Select the Filter Field Data for which you want EMployee List")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(5, 76)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 18)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "&Filter By "
        '
        'cboSearchBy
        '
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.DropDownWidth = 180
        Me.cboSearchBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchBy.ForeColor = System.Drawing.Color.Black
        Me.cboSearchBy.FormattingEnabled = True
        Me.cboSearchBy.Items.AddRange(New Object() {"Name", "First Name", "Middle name", "Last Name", "PAN NO.", "DOB", "Joining Date", "Leaving Date", "Retirement Age", "City", "Cell No", "Phobe No.", "Employee ID"})
        Me.cboSearchBy.Location = New System.Drawing.Point(68, 44)
        Me.cboSearchBy.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(240, 25)
        Me.cboSearchBy.TabIndex = 118
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboSearchBy, "Select Field To Search")
        '
        'cboNamePrefix
        '
        Me.cboNamePrefix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNamePrefix.DropDownWidth = 50
        Me.cboNamePrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNamePrefix.FormattingEnabled = True
        Me.cboNamePrefix.Location = New System.Drawing.Point(541, 127)
        Me.cboNamePrefix.Margin = New System.Windows.Forms.Padding(4)
        Me.cboNamePrefix.Name = "cboNamePrefix"
        Me.cboNamePrefix.Size = New System.Drawing.Size(56, 25)
        Me.cboNamePrefix.TabIndex = 6
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboNamePrefix, "Name Prefix")
        '
        'txtEmpFirstName
        '
        Me.txtEmpFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpFirstName.Location = New System.Drawing.Point(600, 128)
        Me.txtEmpFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpFirstName.MaxLength = 50
        Me.txtEmpFirstName.Name = "txtEmpFirstName"
        Me.txtEmpFirstName.Size = New System.Drawing.Size(137, 23)
        Me.txtEmpFirstName.TabIndex = 7
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpFirstName, "First Name ( Max. 50 characters)")
        '
        'lblELastName
        '
        Me.lblELastName.AutoSize = True
        Me.lblELastName.BackColor = System.Drawing.Color.Transparent
        Me.lblELastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblELastName.ForeColor = System.Drawing.Color.Black
        Me.lblELastName.Location = New System.Drawing.Point(1071, 132)
        Me.lblELastName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblELastName.Name = "lblELastName"
        Me.lblELastName.Size = New System.Drawing.Size(76, 17)
        Me.lblELastName.TabIndex = 128
        Me.lblELastName.Text = "Last Name"
        '
        'lblEmiddleName
        '
        Me.lblEmiddleName.AutoSize = True
        Me.lblEmiddleName.BackColor = System.Drawing.Color.Transparent
        Me.lblEmiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmiddleName.ForeColor = System.Drawing.Color.Black
        Me.lblEmiddleName.Location = New System.Drawing.Point(748, 132)
        Me.lblEmiddleName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmiddleName.Name = "lblEmiddleName"
        Me.lblEmiddleName.Size = New System.Drawing.Size(88, 17)
        Me.lblEmiddleName.TabIndex = 127
        Me.lblEmiddleName.Text = "Middle name"
        '
        'txtEmpLastName
        '
        Me.txtEmpLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpLastName.Location = New System.Drawing.Point(1168, 128)
        Me.txtEmpLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpLastName.MaxLength = 50
        Me.txtEmpLastName.Name = "txtEmpLastName"
        Me.txtEmpLastName.Size = New System.Drawing.Size(175, 23)
        Me.txtEmpLastName.TabIndex = 9
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpLastName, "Last Name ( Max. 50 characters)")
        '
        'txtEmpMiddleName
        '
        Me.txtEmpMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpMiddleName.Location = New System.Drawing.Point(868, 128)
        Me.txtEmpMiddleName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpMiddleName.MaxLength = 50
        Me.txtEmpMiddleName.Name = "txtEmpMiddleName"
        Me.txtEmpMiddleName.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpMiddleName.TabIndex = 8
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpMiddleName, "Middle Name (Max. 50 characters)")
        '
        'lblEFirstName
        '
        Me.lblEFirstName.AutoSize = True
        Me.lblEFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblEFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEFirstName.ForeColor = System.Drawing.Color.Black
        Me.lblEFirstName.Location = New System.Drawing.Point(421, 132)
        Me.lblEFirstName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEFirstName.Name = "lblEFirstName"
        Me.lblEFirstName.Size = New System.Drawing.Size(76, 17)
        Me.lblEFirstName.TabIndex = 123
        Me.lblEFirstName.Text = "First Name"
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.BackColor = System.Drawing.Color.Transparent
        Me.lblAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAge.ForeColor = System.Drawing.Color.Black
        Me.lblAge.Location = New System.Drawing.Point(800, 159)
        Me.lblAge.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(61, 17)
        Me.lblAge.TabIndex = 135
        Me.lblAge.Text = "Age : 30"
        '
        'mskEmpDOB
        '
        Me.mskEmpDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskEmpDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskEmpDOB.Location = New System.Drawing.Point(868, 154)
        Me.mskEmpDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.mskEmpDOB.Mask = "00/00/0000"
        Me.mskEmpDOB.Name = "mskEmpDOB"
        Me.mskEmpDOB.Size = New System.Drawing.Size(93, 23)
        Me.mskEmpDOB.TabIndex = 11
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskEmpDOB, "Date of Birth")
        Me.mskEmpDOB.ValidatingType = GetType(Date)
        '
        'lblESex
        '
        Me.lblESex.AutoSize = True
        Me.lblESex.BackColor = System.Drawing.Color.Transparent
        Me.lblESex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblESex.ForeColor = System.Drawing.Color.Black
        Me.lblESex.Location = New System.Drawing.Point(967, 159)
        Me.lblESex.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblESex.Name = "lblESex"
        Me.lblESex.Size = New System.Drawing.Size(31, 17)
        Me.lblESex.TabIndex = 134
        Me.lblESex.Text = "Sex"
        '
        'lblEDOB
        '
        Me.lblEDOB.AutoSize = True
        Me.lblEDOB.BackColor = System.Drawing.Color.Transparent
        Me.lblEDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDOB.ForeColor = System.Drawing.Color.Black
        Me.lblEDOB.Location = New System.Drawing.Point(748, 159)
        Me.lblEDOB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEDOB.Name = "lblEDOB"
        Me.lblEDOB.Size = New System.Drawing.Size(38, 17)
        Me.lblEDOB.TabIndex = 133
        Me.lblEDOB.Text = "DOB"
        '
        'lblFatherName
        '
        Me.lblFatherName.AutoSize = True
        Me.lblFatherName.BackColor = System.Drawing.Color.Transparent
        Me.lblFatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFatherName.ForeColor = System.Drawing.Color.Black
        Me.lblFatherName.Location = New System.Drawing.Point(421, 159)
        Me.lblFatherName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFatherName.Name = "lblFatherName"
        Me.lblFatherName.Size = New System.Drawing.Size(114, 17)
        Me.lblFatherName.TabIndex = 132
        Me.lblFatherName.Text = "Father/ Husband"
        '
        'txtEmpFatherName
        '
        Me.txtEmpFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpFatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpFatherName.Location = New System.Drawing.Point(541, 154)
        Me.txtEmpFatherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpFatherName.MaxLength = 50
        Me.txtEmpFatherName.Name = "txtEmpFatherName"
        Me.txtEmpFatherName.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpFatherName.TabIndex = 10
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpFatherName, "Father / Husband Name (Max. 50 characters)")
        '
        'lblEResStatus
        '
        Me.lblEResStatus.AutoSize = True
        Me.lblEResStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblEResStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEResStatus.ForeColor = System.Drawing.Color.Black
        Me.lblEResStatus.Location = New System.Drawing.Point(1216, 158)
        Me.lblEResStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEResStatus.Name = "lblEResStatus"
        Me.lblEResStatus.Size = New System.Drawing.Size(81, 17)
        Me.lblEResStatus.TabIndex = 136
        Me.lblEResStatus.Text = "Res. Status"
        '
        'txtRetirementAge
        '
        Me.txtRetirementAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRetirementAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetirementAge.Location = New System.Drawing.Point(1168, 155)
        Me.txtRetirementAge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRetirementAge.MaxLength = 50
        Me.txtRetirementAge.Name = "txtRetirementAge"
        Me.txtRetirementAge.Size = New System.Drawing.Size(45, 23)
        Me.txtRetirementAge.TabIndex = 13
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtRetirementAge, "Retirement Age")
        '
        'lblRetirementAge
        '
        Me.lblRetirementAge.AutoSize = True
        Me.lblRetirementAge.BackColor = System.Drawing.Color.Transparent
        Me.lblRetirementAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetirementAge.ForeColor = System.Drawing.Color.Black
        Me.lblRetirementAge.Location = New System.Drawing.Point(1068, 159)
        Me.lblRetirementAge.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRetirementAge.Name = "lblRetirementAge"
        Me.lblRetirementAge.Size = New System.Drawing.Size(106, 17)
        Me.lblRetirementAge.TabIndex = 153
        Me.lblRetirementAge.Text = "Retirement Age"
        '
        'lblWorkingAt
        '
        Me.lblWorkingAt.AutoSize = True
        Me.lblWorkingAt.BackColor = System.Drawing.Color.Transparent
        Me.lblWorkingAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkingAt.ForeColor = System.Drawing.Color.Black
        Me.lblWorkingAt.Location = New System.Drawing.Point(748, 103)
        Me.lblWorkingAt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorkingAt.Name = "lblWorkingAt"
        Me.lblWorkingAt.Size = New System.Drawing.Size(77, 17)
        Me.lblWorkingAt.TabIndex = 152
        Me.lblWorkingAt.Text = "Working At"
        '
        'lblEBranch
        '
        Me.lblEBranch.AutoSize = True
        Me.lblEBranch.BackColor = System.Drawing.Color.Transparent
        Me.lblEBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEBranch.ForeColor = System.Drawing.Color.Black
        Me.lblEBranch.Location = New System.Drawing.Point(748, 47)
        Me.lblEBranch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEBranch.Name = "lblEBranch"
        Me.lblEBranch.Size = New System.Drawing.Size(53, 17)
        Me.lblEBranch.TabIndex = 151
        Me.lblEBranch.Text = "Branch"
        '
        'txtEmpLeavingDate
        '
        Me.txtEmpLeavingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpLeavingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpLeavingDate.Location = New System.Drawing.Point(868, 181)
        Me.txtEmpLeavingDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpLeavingDate.Mask = "00/00/0000"
        Me.txtEmpLeavingDate.Name = "txtEmpLeavingDate"
        Me.txtEmpLeavingDate.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpLeavingDate.TabIndex = 16
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpLeavingDate, "Leaving Date")
        Me.txtEmpLeavingDate.ValidatingType = GetType(Date)
        '
        'txtempJoinDate
        '
        Me.txtempJoinDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtempJoinDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtempJoinDate.Location = New System.Drawing.Point(541, 181)
        Me.txtempJoinDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtempJoinDate.Mask = "##/##/####"
        Me.txtempJoinDate.Name = "txtempJoinDate"
        Me.txtempJoinDate.Size = New System.Drawing.Size(195, 23)
        Me.txtempJoinDate.TabIndex = 15
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtempJoinDate, "Joining Date")
        '
        'lblEClass
        '
        Me.lblEClass.AutoSize = True
        Me.lblEClass.BackColor = System.Drawing.Color.Transparent
        Me.lblEClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEClass.ForeColor = System.Drawing.Color.Black
        Me.lblEClass.Location = New System.Drawing.Point(421, 102)
        Me.lblEClass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEClass.Name = "lblEClass"
        Me.lblEClass.Size = New System.Drawing.Size(94, 17)
        Me.lblEClass.TabIndex = 150
        Me.lblEClass.Text = "Class / Grade"
        '
        'lblEDept
        '
        Me.lblEDept.AutoSize = True
        Me.lblEDept.BackColor = System.Drawing.Color.Transparent
        Me.lblEDept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDept.ForeColor = System.Drawing.Color.Black
        Me.lblEDept.Location = New System.Drawing.Point(421, 74)
        Me.lblEDept.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEDept.Name = "lblEDept"
        Me.lblEDept.Size = New System.Drawing.Size(82, 17)
        Me.lblEDept.TabIndex = 149
        Me.lblEDept.Text = "Department"
        '
        'lblEleavingdate
        '
        Me.lblEleavingdate.AutoSize = True
        Me.lblEleavingdate.BackColor = System.Drawing.Color.Transparent
        Me.lblEleavingdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEleavingdate.ForeColor = System.Drawing.Color.Black
        Me.lblEleavingdate.Location = New System.Drawing.Point(748, 183)
        Me.lblEleavingdate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEleavingdate.Name = "lblEleavingdate"
        Me.lblEleavingdate.Size = New System.Drawing.Size(92, 17)
        Me.lblEleavingdate.TabIndex = 148
        Me.lblEleavingdate.Text = "Leaving Date"
        '
        'lblEjoinDate
        '
        Me.lblEjoinDate.AutoSize = True
        Me.lblEjoinDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEjoinDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjoinDate.ForeColor = System.Drawing.Color.Black
        Me.lblEjoinDate.Location = New System.Drawing.Point(421, 183)
        Me.lblEjoinDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEjoinDate.Name = "lblEjoinDate"
        Me.lblEjoinDate.Size = New System.Drawing.Size(87, 17)
        Me.lblEjoinDate.TabIndex = 147
        Me.lblEjoinDate.Text = "Joining Date"
        '
        'lblEdesignation
        '
        Me.lblEdesignation.AutoSize = True
        Me.lblEdesignation.BackColor = System.Drawing.Color.Transparent
        Me.lblEdesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdesignation.ForeColor = System.Drawing.Color.Black
        Me.lblEdesignation.Location = New System.Drawing.Point(748, 74)
        Me.lblEdesignation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEdesignation.Name = "lblEdesignation"
        Me.lblEdesignation.Size = New System.Drawing.Size(83, 17)
        Me.lblEdesignation.TabIndex = 146
        Me.lblEdesignation.Text = "Designation"
        '
        'cboEmpSex
        '
        Me.cboEmpSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpSex.DropDownWidth = 50
        Me.cboEmpSex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpSex.FormattingEnabled = True
        Me.cboEmpSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboEmpSex.Location = New System.Drawing.Point(1011, 154)
        Me.cboEmpSex.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmpSex.Name = "cboEmpSex"
        Me.cboEmpSex.Size = New System.Drawing.Size(52, 25)
        Me.cboEmpSex.TabIndex = 12
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboEmpSex, "Sex")
        '
        'cboEmpResStatus
        '
        Me.cboEmpResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpResStatus.DropDownWidth = 50
        Me.cboEmpResStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpResStatus.FormattingEnabled = True
        Me.cboEmpResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboEmpResStatus.Location = New System.Drawing.Point(1297, 155)
        Me.cboEmpResStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmpResStatus.Name = "cboEmpResStatus"
        Me.cboEmpResStatus.Size = New System.Drawing.Size(45, 25)
        Me.cboEmpResStatus.TabIndex = 14
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboEmpResStatus, "Residential Status")
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(868, 44)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(196, 25)
        Me.cboBranch.TabIndex = 1
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboBranch, "EMployee Branch")
        '
        'cboWorkingAt
        '
        Me.cboWorkingAt.DropDownWidth = 350
        Me.cboWorkingAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAt.FormattingEnabled = True
        Me.cboWorkingAt.Location = New System.Drawing.Point(868, 98)
        Me.cboWorkingAt.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWorkingAt.Name = "cboWorkingAt"
        Me.cboWorkingAt.Size = New System.Drawing.Size(196, 25)
        Me.cboWorkingAt.TabIndex = 5
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboWorkingAt, "Working At (if it is different from assigned branch.)")
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 120
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(541, 70)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(196, 25)
        Me.cboDepartment.TabIndex = 2
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboDepartment, "Employee Department")
        '
        'cboDesignation
        '
        Me.cboDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesignation.DropDownWidth = 120
        Me.cboDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDesignation.FormattingEnabled = True
        Me.cboDesignation.Location = New System.Drawing.Point(868, 71)
        Me.cboDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.Size = New System.Drawing.Size(196, 25)
        Me.cboDesignation.TabIndex = 3
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboDesignation, "Employee Designation")
        '
        'cboClass
        '
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 120
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
        Call Me.InitializeComponentPart6()
        Call Me.InitializeComponentPart7()
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CopySelectedEmployeeToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCloseDocument As System.Windows.Forms.Button
    Friend WithEvents btnAddDoc As System.Windows.Forms.Button
    Friend WithEvents txtChilds As System.Windows.Forms.TextBox
    Friend WithEvents butUpdateAllEmployeeInformation As System.Windows.Forms.Button
    Friend WithEvents chkAttendBonus As System.Windows.Forms.CheckBox
    Friend WithEvents mskEID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEIDName As System.Windows.Forms.TextBox
    Friend WithEvents mskAadharNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnWeeklyOff As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lstDocList As System.Windows.Forms.ListView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAppointmentLetter As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblEmpRemark As System.Windows.Forms.Label
    Friend WithEvents lblEmpAttID As System.Windows.Forms.Label
    Friend WithEvents lblSrNo As System.Windows.Forms.Label
End Class
