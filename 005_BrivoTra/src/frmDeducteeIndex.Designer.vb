Partial Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeducteeIndex))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.mnuAssesseeList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMarkForSMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMSToSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMStoAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSMSToMarked = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateNameFromPAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lstAssesseeDisplay = New System.Windows.Forms.ListView()
        Me.picDeductee = New System.Windows.Forms.PictureBox()
        Me.picOrganisation = New System.Windows.Forms.PictureBox()
        Me.picEmployee = New System.Windows.Forms.PictureBox()
        Me.cboAssignWorkStatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboFliterOn = New System.Windows.Forms.ComboBox()
        Me.cboFlterCondition = New System.Windows.Forms.ComboBox()
        Me.lblLastEmployeeAdded = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboSearchBy = New System.Windows.Forms.ComboBox()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblWorkStatus = New System.Windows.Forms.Label()
        Me.cboCompanyList = New System.Windows.Forms.ComboBox()
        Me.picEmployeeCount = New System.Windows.Forms.PictureBox()
        Me.lblEmployeeCount = New System.Windows.Forms.Label()
        Me.lnlDeducteePan = New System.Windows.Forms.Label()
        Me.lblDedName = New System.Windows.Forms.Label()
        Me.txtDeducteeId = New System.Windows.Forms.TextBox()
        Me.txtDeducteePAN = New System.Windows.Forms.TextBox()
        Me.txtDeducteeName = New System.Windows.Forms.TextBox()
        Me.lblDedStatus = New System.Windows.Forms.Label()
        Me.lblDeducteeResStatus = New System.Windows.Forms.Label()
        Me.lblDedAddr1 = New System.Windows.Forms.Label()
        Me.txtDeducteeAddr1 = New System.Windows.Forms.TextBox()
        Me.txtDeducteeAddress2 = New System.Windows.Forms.TextBox()
        Me.txtDeducteeAddress3 = New System.Windows.Forms.TextBox()
        Me.txtDeducteeCity = New System.Windows.Forms.TextBox()
        Me.lblDedCity = New System.Windows.Forms.Label()
        Me.lblDedDistrict = New System.Windows.Forms.Label()
        Me.txtDeducteeDistrict = New System.Windows.Forms.TextBox()
        Me.lblDedState = New System.Windows.Forms.Label()
        Me.lblDedPin = New System.Windows.Forms.Label()
        Me.lblDedEmail = New System.Windows.Forms.Label()
        Me.txtDeducteeEmail = New System.Windows.Forms.TextBox()
        Me.lblDedTDSCircle = New System.Windows.Forms.Label()
        Me.lblDedPhone = New System.Windows.Forms.Label()
        Me.txtDeducteeStd = New System.Windows.Forms.TextBox()
        Me.txtDeducteePhone = New System.Windows.Forms.TextBox()
        Me.lblDedCellNo = New System.Windows.Forms.Label()
        Me.txtDeducteeCellNo = New System.Windows.Forms.TextBox()
        Me.lblDedRemark = New System.Windows.Forms.Label()
        Me.txtDeducteeRemark = New System.Windows.Forms.TextBox()
        Me.txtDeducteePIN = New System.Windows.Forms.TextBox()
        Me.cmdAddupdateDeductee = New System.Windows.Forms.Button()
        Me.cmdCancelDeductee = New System.Windows.Forms.Button()
        Me.lblDedGroup = New System.Windows.Forms.Label()
        Me.txtDeducteeAddr4 = New System.Windows.Forms.TextBox()
        Me.lblDedAddr2 = New System.Windows.Forms.Label()
        Me.lblDedAddr3 = New System.Windows.Forms.Label()
        Me.lblDedAddr4 = New System.Windows.Forms.Label()
        Me.cboDeducteeState = New System.Windows.Forms.ComboBox()
        Me.LblContactPerson = New System.Windows.Forms.Label()
        Me.txtContactPerson = New System.Windows.Forms.TextBox()
        Me.sprDeducteeTDSDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeducteeTDSDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPurchaserTransactionDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprPurchaserTransactionDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboDeducteeSection = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDeducteeGroup = New System.Windows.Forms.ComboBox()
        Me.cboDeducteeStatus = New System.Windows.Forms.ComboBox()
        Me.cboDeducteeWard = New System.Windows.Forms.ComboBox()
        Me.grpDeducteeInfo = New System.Windows.Forms.GroupBox()
        Me.lnlPrintTable = New System.Windows.Forms.LinkLabel()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboDeducteeResidentialStatus = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdAddnew = New System.Windows.Forms.Button()
        Me.timBlinkAddUpdateButton = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblEmployeeHeading = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.mnuAssesseeList.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picEmployeeCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeducteeTDSDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeducteeTDSDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPurchaserTransactionDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPurchaserTransactionDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeducteeInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.ContextMenuStrip = Me.mnuAssesseeList
        Me.GroupBox2.Controls.Add(Me.PictureBox10)
        Me.GroupBox2.Controls.Add(Me.PictureBox18)
        Me.GroupBox2.Controls.Add(Me.PictureBox14)
        Me.GroupBox2.Controls.Add(Me.PictureBox12)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.lstAssesseeDisplay)
        Me.GroupBox2.Controls.Add(Me.picDeductee)
        Me.GroupBox2.Controls.Add(Me.picOrganisation)
        Me.GroupBox2.Controls.Add(Me.picEmployee)
        Me.GroupBox2.Controls.Add(Me.cboAssignWorkStatus)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.cboFliterOn)
        Me.GroupBox2.Controls.Add(Me.cboFlterCondition)
        Me.GroupBox2.Controls.Add(Me.lblLastEmployeeAdded)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.lblWorkStatus)
        Me.GroupBox2.Controls.Add(Me.cboCompanyList)
        Me.GroupBox2.Controls.Add(Me.picEmployeeCount)
        Me.GroupBox2.Controls.Add(Me.lblEmployeeCount)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(312, 655)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'mnuAssesseeList
        '
        Me.mnuAssesseeList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkForSMS, Me.mnuSendSMSToSelected, Me.mnuSendSMStoAll, Me.mnuSendSMSToMarked, Me.mnuUpdateNameFromPAN})
        Me.mnuAssesseeList.Name = "mnuAssesseeList"
        Me.mnuAssesseeList.Size = New System.Drawing.Size(283, 114)
        '
        'mnuMarkForSMS
        '
        Me.mnuMarkForSMS.Name = "mnuMarkForSMS"
        Me.mnuMarkForSMS.Size = New System.Drawing.Size(282, 22)
        Me.mnuMarkForSMS.Text = "Mark / Unmark for SMS"
        '
        'mnuSendSMSToSelected
        '
        Me.mnuSendSMSToSelected.Name = "mnuSendSMSToSelected"
        Me.mnuSendSMSToSelected.Size = New System.Drawing.Size(282, 22)
        Me.mnuSendSMSToSelected.Text = "Send SMS "
        '
        'mnuSendSMStoAll
        '
        Me.mnuSendSMStoAll.Name = "mnuSendSMStoAll"
        Me.mnuSendSMStoAll.Size = New System.Drawing.Size(282, 22)
        Me.mnuSendSMStoAll.Text = "Send SMS to All"
        '
        'mnuSendSMSToMarked
        '
        Me.mnuSendSMSToMarked.Name = "mnuSendSMSToMarked"
        Me.mnuSendSMSToMarked.Size = New System.Drawing.Size(282, 22)
        Me.mnuSendSMSToMarked.Text = "Send SMS to Marked"
        '
        'mnuUpdateNameFromPAN
        '
        Me.mnuUpdateNameFromPAN.Name = "mnuUpdateNameFromPAN"
        Me.mnuUpdateNameFromPAN.Size = New System.Drawing.Size(282, 22)
        Me.mnuUpdateNameFromPAN.Text = "Update Name as per the PAN registered"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Location = New System.Drawing.Point(220, 517)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox10.TabIndex = 262
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "Show Calendar")
        '
        'PictureBox18
        '
        Me.PictureBox18.BackgroundImage = CType(resources.GetObject("PictureBox18.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox18.Location = New System.Drawing.Point(184, 517)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox18.TabIndex = 261
        Me.PictureBox18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "About TaxPro EnterPrize")
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = CType(resources.GetObject("PictureBox14.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox14.Location = New System.Drawing.Point(148, 517)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox14.TabIndex = 260
        Me.PictureBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "Open TaxPro calculator")
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Location = New System.Drawing.Point(112, 517)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox12.TabIndex = 259
        Me.PictureBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox12, "Open WIndows Calculator")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(76, 517)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox3.TabIndex = 258
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Mark / Unmark for SMS")
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Location = New System.Drawing.Point(40, 517)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox8.TabIndex = 257
        Me.PictureBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Delete Deductee / Purchaser Details")
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(4, 517)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox4.TabIndex = 256
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Show Help")
        '
        'lstAssesseeDisplay
        '
        Me.lstAssesseeDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAssesseeDisplay.ContextMenuStrip = Me.mnuAssesseeList
        Me.lstAssesseeDisplay.HideSelection = False
        Me.lstAssesseeDisplay.Location = New System.Drawing.Point(4, 84)
        Me.lstAssesseeDisplay.MultiSelect = False
        Me.lstAssesseeDisplay.Name = "lstAssesseeDisplay"
        Me.lstAssesseeDisplay.Size = New System.Drawing.Size(277, 333)
        Me.lstAssesseeDisplay.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstAssesseeDisplay.TabIndex = 255
        Me.lstAssesseeDisplay.UseCompatibleStateImageBehavior = False
        '
        'picDeductee
        '
        Me.picDeductee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeductee.Location = New System.Drawing.Point(286, 222)
        Me.picDeductee.Name = "picDeductee"
        Me.picDeductee.Size = New System.Drawing.Size(22, 25)
        Me.picDeductee.TabIndex = 245
        Me.picDeductee.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDeductee, "Click here to view Deductee Details.")
        '
        'picOrganisation
        '
        Me.picOrganisation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picOrganisation.Location = New System.Drawing.Point(286, 134)
        Me.picOrganisation.Name = "picOrganisation"
        Me.picOrganisation.Size = New System.Drawing.Size(22, 25)
        Me.picOrganisation.TabIndex = 241
        Me.picOrganisation.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picOrganisation, "Click here to view Organisation Details.")
        '
        'picEmployee
        '
        Me.picEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployee.Location = New System.Drawing.Point(286, 178)
        Me.picEmployee.Name = "picEmployee"
        Me.picEmployee.Size = New System.Drawing.Size(22, 25)
        Me.picEmployee.TabIndex = 240
        Me.picEmployee.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picEmployee, "Click here to view Employee Details.")
        '
        'cboAssignWorkStatus
        '
        Me.cboAssignWorkStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssignWorkStatus.DropDownWidth = 250
        Me.cboAssignWorkStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssignWorkStatus.ForeColor = System.Drawing.Color.Black
        Me.cboAssignWorkStatus.FormattingEnabled = True
        Me.cboAssignWorkStatus.Location = New System.Drawing.Point(173, 426)
        Me.cboAssignWorkStatus.Name = "cboAssignWorkStatus"
        Me.cboAssignWorkStatus.Size = New System.Drawing.Size(113, 21)
        Me.cboAssignWorkStatus.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.cboAssignWorkStatus, "Assign Work status for selected Deductee / Purchaser for  F.Y.(Select on organisa" & _
        "tion index)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(91, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 238
        Me.Label1.Text = "&On"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 237
        Me.Label15.Text = "&Filter By "
        '
        'cboFliterOn
        '
        Me.cboFliterOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFliterOn.DropDownWidth = 250
        Me.cboFliterOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFliterOn.ForeColor = System.Drawing.Color.Black
        Me.cboFliterOn.FormattingEnabled = True
        Me.cboFliterOn.Location = New System.Drawing.Point(94, 60)
        Me.cboFliterOn.Name = "cboFliterOn"
        Me.cboFliterOn.Size = New System.Drawing.Size(191, 21)
        Me.cboFliterOn.TabIndex = 236
        '
        'cboFlterCondition
        '
        Me.cboFlterCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlterCondition.DropDownWidth = 120
        Me.cboFlterCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFlterCondition.ForeColor = System.Drawing.Color.Black
        Me.cboFlterCondition.FormattingEnabled = True
        Me.cboFlterCondition.Items.AddRange(New Object() {"Branch", "Group", "Ward", "State", "Residential Status", "Work Status"})
        Me.cboFlterCondition.Location = New System.Drawing.Point(4, 60)
        Me.cboFlterCondition.Name = "cboFlterCondition"
        Me.cboFlterCondition.Size = New System.Drawing.Size(86, 21)
        Me.cboFlterCondition.TabIndex = 235
        Me.ToolTip1.SetToolTip(Me.cboFlterCondition, "Filter Condition")
        '
        'lblLastEmployeeAdded
        '
        Me.lblLastEmployeeAdded.AutoSize = True
        Me.lblLastEmployeeAdded.BackColor = System.Drawing.Color.Transparent
        Me.lblLastEmployeeAdded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastEmployeeAdded.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblLastEmployeeAdded.Location = New System.Drawing.Point(5, 575)
        Me.lblLastEmployeeAdded.Name = "lblLastEmployeeAdded"
        Me.lblLastEmployeeAdded.Size = New System.Drawing.Size(126, 15)
        Me.lblLastEmployeeAdded.TabIndex = 64
        Me.lblLastEmployeeAdded.Text = "Last Employee Added"
        Me.lblLastEmployeeAdded.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboSearchBy)
        Me.GroupBox4.Controls.Add(Me.cmdFind)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txtSearch)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 452)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(277, 59)
        Me.GroupBox4.TabIndex = 32
        Me.GroupBox4.TabStop = False
        '
        'cboSearchBy
        '
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.DropDownWidth = 250
        Me.cboSearchBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchBy.ForeColor = System.Drawing.Color.Black
        Me.cboSearchBy.FormattingEnabled = True
        Me.cboSearchBy.Items.AddRange(New Object() {"Name", "PAN", "City", "District", "PIN Code", "Phone No.", "Cell No.", "E-mail ID"})
        Me.cboSearchBy.Location = New System.Drawing.Point(49, 31)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(188, 21)
        Me.cboSearchBy.TabIndex = 240
        Me.ToolTip1.SetToolTip(Me.cboSearchBy, "Search Condition")
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.Color.Transparent
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(241, 31)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(22, 21)
        Me.cmdFind.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.cmdFind, "Click here to view list according to selected criteria.")
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(6, 32)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "By"
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(49, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(218, 20)
        Me.txtSearch.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Type Text To search here.")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(4, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Search"
        '
        'lblWorkStatus
        '
        Me.lblWorkStatus.AutoSize = True
        Me.lblWorkStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWorkStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkStatus.ForeColor = System.Drawing.Color.Black
        Me.lblWorkStatus.Location = New System.Drawing.Point(23, 430)
        Me.lblWorkStatus.Name = "lblWorkStatus"
        Me.lblWorkStatus.Size = New System.Drawing.Size(148, 13)
        Me.lblWorkStatus.TabIndex = 62
        Me.lblWorkStatus.Text = "Work Status (F.Y. 2008-2009)"
        '
        'cboCompanyList
        '
        Me.cboCompanyList.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboCompanyList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompanyList.DropDownWidth = 550
        Me.cboCompanyList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompanyList.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboCompanyList.FormattingEnabled = True
        Me.cboCompanyList.Location = New System.Drawing.Point(5, 9)
        Me.cboCompanyList.Name = "cboCompanyList"
        Me.cboCompanyList.Size = New System.Drawing.Size(283, 21)
        Me.cboCompanyList.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.cboCompanyList, "Select Company / Organisation.")
        '
        'picEmployeeCount
        '
        Me.picEmployeeCount.BackgroundImage = CType(resources.GetObject("picEmployeeCount.BackgroundImage"), System.Drawing.Image)
        Me.picEmployeeCount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployeeCount.Location = New System.Drawing.Point(6, 428)
        Me.picEmployeeCount.Name = "picEmployeeCount"
        Me.picEmployeeCount.Size = New System.Drawing.Size(17, 17)
        Me.picEmployeeCount.TabIndex = 253
        Me.picEmployeeCount.TabStop = False
        '
        'lblEmployeeCount
        '
        Me.lblEmployeeCount.BackColor = System.Drawing.Color.Honeydew
        Me.lblEmployeeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeCount.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblEmployeeCount.Location = New System.Drawing.Point(29, 427)
        Me.lblEmployeeCount.Name = "lblEmployeeCount"
        Me.lblEmployeeCount.Size = New System.Drawing.Size(253, 21)
        Me.lblEmployeeCount.TabIndex = 254
        Me.lblEmployeeCount.Text = "10 Employee(s)"
        Me.lblEmployeeCount.Visible = False
        '
        'lnlDeducteePan
        '
        Me.lnlDeducteePan.AutoSize = True
        Me.lnlDeducteePan.BackColor = System.Drawing.Color.Transparent
        Me.lnlDeducteePan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlDeducteePan.ForeColor = System.Drawing.Color.Black
        Me.lnlDeducteePan.Location = New System.Drawing.Point(15, 38)
        Me.lnlDeducteePan.Name = "lnlDeducteePan"
        Me.lnlDeducteePan.Size = New System.Drawing.Size(29, 13)
        Me.lnlDeducteePan.TabIndex = 1
        Me.lnlDeducteePan.Text = "PAN"
        '
        'lblDedName
        '
        Me.lblDedName.AutoSize = True
        Me.lblDedName.BackColor = System.Drawing.Color.Transparent
        Me.lblDedName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedName.ForeColor = System.Drawing.Color.Black
        Me.lblDedName.Location = New System.Drawing.Point(15, 16)
        Me.lblDedName.Name = "lblDedName"
        Me.lblDedName.Size = New System.Drawing.Size(35, 13)
        Me.lblDedName.TabIndex = 2
        Me.lblDedName.Text = "Name"
        '
        'txtDeducteeId
        '
        Me.txtDeducteeId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeId.Location = New System.Drawing.Point(642, 9)
        Me.txtDeducteeId.Name = "txtDeducteeId"
        Me.txtDeducteeId.Size = New System.Drawing.Size(33, 20)
        Me.txtDeducteeId.TabIndex = 3
        Me.txtDeducteeId.Visible = False
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteePAN.Location = New System.Drawing.Point(80, 36)
        Me.txtDeducteePAN.MaxLength = 10
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteePAN.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDeducteePAN, "PAN No.")
        '
        'txtDeducteeName
        '
        Me.txtDeducteeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeName.Location = New System.Drawing.Point(80, 13)
        Me.txtDeducteeName.MaxLength = 75
        Me.txtDeducteeName.Name = "txtDeducteeName"
        Me.txtDeducteeName.Size = New System.Drawing.Size(557, 20)
        Me.txtDeducteeName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDeducteeName, "Name")
        '
        'lblDedStatus
        '
        Me.lblDedStatus.AutoSize = True
        Me.lblDedStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblDedStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedStatus.ForeColor = System.Drawing.Color.Black
        Me.lblDedStatus.Location = New System.Drawing.Point(15, 61)
        Me.lblDedStatus.Name = "lblDedStatus"
        Me.lblDedStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblDedStatus.TabIndex = 6
        Me.lblDedStatus.Text = "Status"
        '
        'lblDeducteeResStatus
        '
        Me.lblDeducteeResStatus.AutoSize = True
        Me.lblDeducteeResStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblDeducteeResStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeducteeResStatus.ForeColor = System.Drawing.Color.Black
        Me.lblDeducteeResStatus.Location = New System.Drawing.Point(221, 61)
        Me.lblDeducteeResStatus.Name = "lblDeducteeResStatus"
        Me.lblDeducteeResStatus.Size = New System.Drawing.Size(62, 13)
        Me.lblDeducteeResStatus.TabIndex = 7
        Me.lblDeducteeResStatus.Text = "Res. Status"
        '
        'lblDedAddr1
        '
        Me.lblDedAddr1.AutoSize = True
        Me.lblDedAddr1.BackColor = System.Drawing.Color.Transparent
        Me.lblDedAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedAddr1.ForeColor = System.Drawing.Color.Black
        Me.lblDedAddr1.Location = New System.Drawing.Point(221, 83)
        Me.lblDedAddr1.Name = "lblDedAddr1"
        Me.lblDedAddr1.Size = New System.Drawing.Size(51, 13)
        Me.lblDedAddr1.TabIndex = 12
        Me.lblDedAddr1.Text = "Address1"
        '
        'txtDeducteeAddr1
        '
        Me.txtDeducteeAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeAddr1.Location = New System.Drawing.Point(283, 82)
        Me.txtDeducteeAddr1.MaxLength = 50
        Me.txtDeducteeAddr1.Name = "txtDeducteeAddr1"
        Me.txtDeducteeAddr1.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteeAddr1.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtDeducteeAddr1, "Address 1")
        '
        'txtDeducteeAddress2
        '
        Me.txtDeducteeAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeAddress2.Location = New System.Drawing.Point(504, 82)
        Me.txtDeducteeAddress2.MaxLength = 50
        Me.txtDeducteeAddress2.Name = "txtDeducteeAddress2"
        Me.txtDeducteeAddress2.Size = New System.Drawing.Size(132, 20)
        Me.txtDeducteeAddress2.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtDeducteeAddress2, "Address 2")
        '
        'txtDeducteeAddress3
        '
        Me.txtDeducteeAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeAddress3.Location = New System.Drawing.Point(80, 105)
        Me.txtDeducteeAddress3.MaxLength = 50
        Me.txtDeducteeAddress3.Name = "txtDeducteeAddress3"
        Me.txtDeducteeAddress3.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteeAddress3.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtDeducteeAddress3, "Address 3")
        '
        'txtDeducteeCity
        '
        Me.txtDeducteeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeCity.Location = New System.Drawing.Point(504, 105)
        Me.txtDeducteeCity.MaxLength = 60
        Me.txtDeducteeCity.Name = "txtDeducteeCity"
        Me.txtDeducteeCity.Size = New System.Drawing.Size(132, 20)
        Me.txtDeducteeCity.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtDeducteeCity, "City")
        '
        'lblDedCity
        '
        Me.lblDedCity.AutoSize = True
        Me.lblDedCity.BackColor = System.Drawing.Color.Transparent
        Me.lblDedCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedCity.ForeColor = System.Drawing.Color.Black
        Me.lblDedCity.Location = New System.Drawing.Point(423, 107)
        Me.lblDedCity.Name = "lblDedCity"
        Me.lblDedCity.Size = New System.Drawing.Size(56, 13)
        Me.lblDedCity.TabIndex = 17
        Me.lblDedCity.Text = "Town/City"
        '
        'lblDedDistrict
        '
        Me.lblDedDistrict.AutoSize = True
        Me.lblDedDistrict.BackColor = System.Drawing.Color.Transparent
        Me.lblDedDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedDistrict.ForeColor = System.Drawing.Color.Black
        Me.lblDedDistrict.Location = New System.Drawing.Point(15, 129)
        Me.lblDedDistrict.Name = "lblDedDistrict"
        Me.lblDedDistrict.Size = New System.Drawing.Size(39, 13)
        Me.lblDedDistrict.TabIndex = 18
        Me.lblDedDistrict.Text = "District"
        '
        'txtDeducteeDistrict
        '
        Me.txtDeducteeDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeDistrict.Location = New System.Drawing.Point(80, 127)
        Me.txtDeducteeDistrict.MaxLength = 50
        Me.txtDeducteeDistrict.Name = "txtDeducteeDistrict"
        Me.txtDeducteeDistrict.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteeDistrict.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtDeducteeDistrict, "District")
        '
        'lblDedState
        '
        Me.lblDedState.AutoSize = True
        Me.lblDedState.BackColor = System.Drawing.Color.Transparent
        Me.lblDedState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedState.ForeColor = System.Drawing.Color.Black
        Me.lblDedState.Location = New System.Drawing.Point(221, 129)
        Me.lblDedState.Name = "lblDedState"
        Me.lblDedState.Size = New System.Drawing.Size(32, 13)
        Me.lblDedState.TabIndex = 20
        Me.lblDedState.Text = "State"
        '
        'lblDedPin
        '
        Me.lblDedPin.AutoSize = True
        Me.lblDedPin.BackColor = System.Drawing.Color.Transparent
        Me.lblDedPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedPin.ForeColor = System.Drawing.Color.Black
        Me.lblDedPin.Location = New System.Drawing.Point(423, 129)
        Me.lblDedPin.Name = "lblDedPin"
        Me.lblDedPin.Size = New System.Drawing.Size(25, 13)
        Me.lblDedPin.TabIndex = 23
        Me.lblDedPin.Text = "PIN"
        '
        'lblDedEmail
        '
        Me.lblDedEmail.AutoSize = True
        Me.lblDedEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblDedEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedEmail.ForeColor = System.Drawing.Color.Black
        Me.lblDedEmail.Location = New System.Drawing.Point(423, 152)
        Me.lblDedEmail.Name = "lblDedEmail"
        Me.lblDedEmail.Size = New System.Drawing.Size(49, 13)
        Me.lblDedEmail.TabIndex = 24
        Me.lblDedEmail.Text = "e-Mail ID"
        '
        'txtDeducteeEmail
        '
        Me.txtDeducteeEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeEmail.Location = New System.Drawing.Point(504, 149)
        Me.txtDeducteeEmail.MaxLength = 75
        Me.txtDeducteeEmail.Name = "txtDeducteeEmail"
        Me.txtDeducteeEmail.Size = New System.Drawing.Size(132, 20)
        Me.txtDeducteeEmail.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtDeducteeEmail, "E-mail Address.")
        '
        'lblDedTDSCircle
        '
        Me.lblDedTDSCircle.AutoSize = True
        Me.lblDedTDSCircle.BackColor = System.Drawing.Color.Transparent
        Me.lblDedTDSCircle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedTDSCircle.ForeColor = System.Drawing.Color.Black
        Me.lblDedTDSCircle.Location = New System.Drawing.Point(15, 83)
        Me.lblDedTDSCircle.Name = "lblDedTDSCircle"
        Me.lblDedTDSCircle.Size = New System.Drawing.Size(33, 13)
        Me.lblDedTDSCircle.TabIndex = 26
        Me.lblDedTDSCircle.Text = "Ward"
        '
        'lblDedPhone
        '
        Me.lblDedPhone.AutoSize = True
        Me.lblDedPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblDedPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedPhone.ForeColor = System.Drawing.Color.Black
        Me.lblDedPhone.Location = New System.Drawing.Point(15, 152)
        Me.lblDedPhone.Name = "lblDedPhone"
        Me.lblDedPhone.Size = New System.Drawing.Size(38, 13)
        Me.lblDedPhone.TabIndex = 29
        Me.lblDedPhone.Text = "Phone"
        '
        'txtDeducteeStd
        '
        Me.txtDeducteeStd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeStd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeStd.Location = New System.Drawing.Point(80, 149)
        Me.txtDeducteeStd.MaxLength = 5
        Me.txtDeducteeStd.Name = "txtDeducteeStd"
        Me.txtDeducteeStd.Size = New System.Drawing.Size(45, 20)
        Me.txtDeducteeStd.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtDeducteeStd, "STD Code")
        '
        'txtDeducteePhone
        '
        Me.txtDeducteePhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteePhone.Location = New System.Drawing.Point(127, 149)
        Me.txtDeducteePhone.MaxLength = 25
        Me.txtDeducteePhone.Name = "txtDeducteePhone"
        Me.txtDeducteePhone.Size = New System.Drawing.Size(87, 20)
        Me.txtDeducteePhone.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtDeducteePhone, "Phone No.")
        '
        'lblDedCellNo
        '
        Me.lblDedCellNo.AutoSize = True
        Me.lblDedCellNo.BackColor = System.Drawing.Color.Transparent
        Me.lblDedCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedCellNo.ForeColor = System.Drawing.Color.Black
        Me.lblDedCellNo.Location = New System.Drawing.Point(221, 152)
        Me.lblDedCellNo.Name = "lblDedCellNo"
        Me.lblDedCellNo.Size = New System.Drawing.Size(44, 13)
        Me.lblDedCellNo.TabIndex = 32
        Me.lblDedCellNo.Text = "Cell No."
        '
        'txtDeducteeCellNo
        '
        Me.txtDeducteeCellNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeCellNo.Location = New System.Drawing.Point(283, 149)
        Me.txtDeducteeCellNo.MaxLength = 25
        Me.txtDeducteeCellNo.Name = "txtDeducteeCellNo"
        Me.txtDeducteeCellNo.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteeCellNo.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.txtDeducteeCellNo, "Cell No.")
        '
        'lblDedRemark
        '
        Me.lblDedRemark.AutoSize = True
        Me.lblDedRemark.BackColor = System.Drawing.Color.Transparent
        Me.lblDedRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedRemark.ForeColor = System.Drawing.Color.Black
        Me.lblDedRemark.Location = New System.Drawing.Point(15, 174)
        Me.lblDedRemark.Name = "lblDedRemark"
        Me.lblDedRemark.Size = New System.Drawing.Size(44, 13)
        Me.lblDedRemark.TabIndex = 34
        Me.lblDedRemark.Text = "Remark"
        '
        'txtDeducteeRemark
        '
        Me.txtDeducteeRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeRemark.Location = New System.Drawing.Point(80, 172)
        Me.txtDeducteeRemark.Multiline = True
        Me.txtDeducteeRemark.Name = "txtDeducteeRemark"
        Me.txtDeducteeRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeducteeRemark.Size = New System.Drawing.Size(556, 37)
        Me.txtDeducteeRemark.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtDeducteeRemark, "Remark")
        '
        'txtDeducteePIN
        '
        Me.txtDeducteePIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteePIN.Location = New System.Drawing.Point(504, 127)
        Me.txtDeducteePIN.MaxLength = 6
        Me.txtDeducteePIN.Name = "txtDeducteePIN"
        Me.txtDeducteePIN.Size = New System.Drawing.Size(132, 20)
        Me.txtDeducteePIN.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtDeducteePIN, "PIN Code")
        '
        'cmdAddupdateDeductee
        '
        Me.cmdAddupdateDeductee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAddupdateDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddupdateDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddupdateDeductee.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdAddupdateDeductee.Location = New System.Drawing.Point(387, 540)
        Me.cmdAddupdateDeductee.Name = "cmdAddupdateDeductee"
        Me.cmdAddupdateDeductee.Size = New System.Drawing.Size(164, 24)
        Me.cmdAddupdateDeductee.TabIndex = 23
        Me.cmdAddupdateDeductee.Text = "Click to &Save Record"
        Me.ToolTip1.SetToolTip(Me.cmdAddupdateDeductee, "Click to save the Record")
        Me.cmdAddupdateDeductee.UseVisualStyleBackColor = True
        '
        'cmdCancelDeductee
        '
        Me.cmdCancelDeductee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancelDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelDeductee.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdCancelDeductee.Location = New System.Drawing.Point(553, 540)
        Me.cmdCancelDeductee.Name = "cmdCancelDeductee"
        Me.cmdCancelDeductee.Size = New System.Drawing.Size(83, 24)
        Me.cmdCancelDeductee.TabIndex = 24
        Me.cmdCancelDeductee.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancelDeductee, "Click here to cancel without saving")
        Me.cmdCancelDeductee.UseVisualStyleBackColor = True
        '
        'lblDedGroup
        '
        Me.lblDedGroup.AutoSize = True
        Me.lblDedGroup.BackColor = System.Drawing.Color.Transparent
        Me.lblDedGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedGroup.ForeColor = System.Drawing.Color.Black
        Me.lblDedGroup.Location = New System.Drawing.Point(423, 61)
        Me.lblDedGroup.Name = "lblDedGroup"
        Me.lblDedGroup.Size = New System.Drawing.Size(36, 13)
        Me.lblDedGroup.TabIndex = 39
        Me.lblDedGroup.Text = "Group"
        '
        'txtDeducteeAddr4
        '
        Me.txtDeducteeAddr4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeducteeAddr4.Location = New System.Drawing.Point(283, 105)
        Me.txtDeducteeAddr4.MaxLength = 50
        Me.txtDeducteeAddr4.Name = "txtDeducteeAddr4"
        Me.txtDeducteeAddr4.Size = New System.Drawing.Size(134, 20)
        Me.txtDeducteeAddr4.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtDeducteeAddr4, "Address 4")
        '
        'lblDedAddr2
        '
        Me.lblDedAddr2.AutoSize = True
        Me.lblDedAddr2.BackColor = System.Drawing.Color.Transparent
        Me.lblDedAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedAddr2.ForeColor = System.Drawing.Color.Black
        Me.lblDedAddr2.Location = New System.Drawing.Point(423, 83)
        Me.lblDedAddr2.Name = "lblDedAddr2"
        Me.lblDedAddr2.Size = New System.Drawing.Size(51, 13)
        Me.lblDedAddr2.TabIndex = 42
        Me.lblDedAddr2.Text = "Address2"
        '
        'lblDedAddr3
        '
        Me.lblDedAddr3.AutoSize = True
        Me.lblDedAddr3.BackColor = System.Drawing.Color.Transparent
        Me.lblDedAddr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedAddr3.ForeColor = System.Drawing.Color.Black
        Me.lblDedAddr3.Location = New System.Drawing.Point(15, 107)
        Me.lblDedAddr3.Name = "lblDedAddr3"
        Me.lblDedAddr3.Size = New System.Drawing.Size(51, 13)
        Me.lblDedAddr3.TabIndex = 43
        Me.lblDedAddr3.Text = "Address3"
        '
        'lblDedAddr4
        '
        Me.lblDedAddr4.AutoSize = True
        Me.lblDedAddr4.BackColor = System.Drawing.Color.Transparent
        Me.lblDedAddr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDedAddr4.ForeColor = System.Drawing.Color.Black
        Me.lblDedAddr4.Location = New System.Drawing.Point(221, 107)
        Me.lblDedAddr4.Name = "lblDedAddr4"
        Me.lblDedAddr4.Size = New System.Drawing.Size(51, 13)
        Me.lblDedAddr4.TabIndex = 44
        Me.lblDedAddr4.Text = "Address4"
        '
        'cboDeducteeState
        '
        Me.cboDeducteeState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeState.DropDownWidth = 135
        Me.cboDeducteeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeState.FormattingEnabled = True
        Me.cboDeducteeState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        Me.cboDeducteeState.Location = New System.Drawing.Point(283, 127)
        Me.cboDeducteeState.Name = "cboDeducteeState"
        Me.cboDeducteeState.Size = New System.Drawing.Size(136, 21)
        Me.cboDeducteeState.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cboDeducteeState, "State")
        '
        'LblContactPerson
        '
        Me.LblContactPerson.AutoSize = True
        Me.LblContactPerson.BackColor = System.Drawing.Color.Transparent
        Me.LblContactPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContactPerson.ForeColor = System.Drawing.Color.Black
        Me.LblContactPerson.Location = New System.Drawing.Point(423, 38)
        Me.LblContactPerson.Name = "LblContactPerson"
        Me.LblContactPerson.Size = New System.Drawing.Size(80, 13)
        Me.LblContactPerson.TabIndex = 46
        Me.LblContactPerson.Text = "Contact Person"
        '
        'txtContactPerson
        '
        Me.txtContactPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPerson.Location = New System.Drawing.Point(504, 36)
        Me.txtContactPerson.MaxLength = 75
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Size = New System.Drawing.Size(132, 20)
        Me.txtContactPerson.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtContactPerson, "Contact Person")
        '
        'sprDeducteeTDSDetails
        '
        Me.sprDeducteeTDSDetails.About = "3.0.2004.2005"
        Me.sprDeducteeTDSDetails.AccessibleDescription = "sprDeducteeTDSDetails, Sheet1, Row 0, Column 0, "
        Me.sprDeducteeTDSDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeTDSDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDeducteeTDSDetails.EditModeReplace = True
        Me.sprDeducteeTDSDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeducteeTDSDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDeducteeTDSDetails.Location = New System.Drawing.Point(18, 254)
        Me.sprDeducteeTDSDetails.Name = "sprDeducteeTDSDetails"
        Me.sprDeducteeTDSDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeducteeTDSDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeducteeTDSDetails_Sheet1})
        Me.sprDeducteeTDSDetails.Size = New System.Drawing.Size(619, 241)
        Me.sprDeducteeTDSDetails.TabIndex = 22
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeducteeTDSDetails.TextTipAppearance = TipAppearance1
        '
        'sprDeducteeTDSDetails_Sheet1
        '
        Me.sprDeducteeTDSDetails_Sheet1.Reset()
        Me.sprDeducteeTDSDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDeducteeTDSDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeducteeTDSDetails_Sheet1.ColumnCount = 9
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Payment Date"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount Paid / Credited"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rate"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total TDS"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 3
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total TDS"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Amount After TDS"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Payment Details"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Income Tax"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Surcharge"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "E.C."
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Amount After TDS"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 17.0!
        Me.sprDeducteeTDSDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 23.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(0).Width = 64.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(1).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(2).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(2).Width = 52.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(3).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(3).Width = 68.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(4).Label = "Income Tax"
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(4).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(4).Width = 72.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(5).Label = "Surcharge"
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(5).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(5).Width = 63.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(6).Label = "E.C."
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(6).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(6).Width = 49.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(7).Label = "Amount After TDS"
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(7).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(7).Width = 72.0!
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(8).Locked = True
        Me.sprDeducteeTDSDetails_Sheet1.Columns.Get(8).Width = 71.0!
        Me.sprDeducteeTDSDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeducteeTDSDetails_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprDeducteeTDSDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeTDSDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDeducteeTDSDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeducteeTDSDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeTDSDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeducteeTDSDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprPurchaserTransactionDetails
        '
        Me.sprPurchaserTransactionDetails.About = "3.0.2004.2005"
        Me.sprPurchaserTransactionDetails.AccessibleDescription = "sprPurchaserTransactionDetails, Sheet1, Row 0, Column 0, "
        Me.sprPurchaserTransactionDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprPurchaserTransactionDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPurchaserTransactionDetails.EditModeReplace = True
        Me.sprPurchaserTransactionDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPurchaserTransactionDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPurchaserTransactionDetails.Location = New System.Drawing.Point(18, 254)
        Me.sprPurchaserTransactionDetails.Name = "sprPurchaserTransactionDetails"
        Me.sprPurchaserTransactionDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPurchaserTransactionDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPurchaserTransactionDetails_Sheet1})
        Me.sprPurchaserTransactionDetails.Size = New System.Drawing.Size(618, 239)
        Me.sprPurchaserTransactionDetails.TabIndex = 22
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPurchaserTransactionDetails.TextTipAppearance = TipAppearance2
        Me.ToolTip1.SetToolTip(Me.sprPurchaserTransactionDetails, "Transaction Details.")
        '
        'sprPurchaserTransactionDetails_Sheet1
        '
        Me.sprPurchaserTransactionDetails_Sheet1.Reset()
        Me.sprPurchaserTransactionDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPurchaserTransactionDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnCount = 9
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Date of Payment"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total Value of Purchase"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Paid / Credited"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Rate"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Income Tax"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "S.C."
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "E.C."
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total TDS"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Amount After TDS"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPurchaserTransactionDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 39.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(0).Label = "Date of Payment"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(0).Width = 73.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(1).Label = "Total Value of Purchase"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(1).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(1).Width = 75.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(2).Label = "Amount Paid / Credited"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(2).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(2).Width = 82.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(3).Label = "Rate"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(3).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(3).Width = 52.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(4).Label = "Income Tax"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(4).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(4).Width = 59.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(5).Label = "S.C."
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(5).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(5).Width = 56.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(6).Label = "E.C."
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(6).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(6).Width = 45.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(7).Label = "Total TDS"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(7).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(7).Width = 66.0!
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.Maroon
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(8).Label = "Amount After TDS"
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(8).Locked = True
        Me.sprPurchaserTransactionDetails_Sheet1.Columns.Get(8).Width = 69.0!
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPurchaserTransactionDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPurchaserTransactionDetails_Sheet1.Rows.Get(8).Height = 18.0!
        Me.sprPurchaserTransactionDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPurchaserTransactionDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPurchaserTransactionDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cboDeducteeSection
        '
        Me.cboDeducteeSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeSection.FormattingEnabled = True
        Me.cboDeducteeSection.Location = New System.Drawing.Point(80, 227)
        Me.cboDeducteeSection.Name = "cboDeducteeSection"
        Me.cboDeducteeSection.Size = New System.Drawing.Size(134, 21)
        Me.cboDeducteeSection.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cboDeducteeSection, "Select the Section / Collection code to view Transaction Details.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(228, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 15)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Transaction details (View Only)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Section"
        '
        'cboDeducteeGroup
        '
        Me.cboDeducteeGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeGroup.FormattingEnabled = True
        Me.cboDeducteeGroup.Location = New System.Drawing.Point(504, 59)
        Me.cboDeducteeGroup.Name = "cboDeducteeGroup"
        Me.cboDeducteeGroup.Size = New System.Drawing.Size(133, 21)
        Me.cboDeducteeGroup.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cboDeducteeGroup, "Group")
        '
        'cboDeducteeStatus
        '
        Me.cboDeducteeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeStatus.DropDownWidth = 150
        Me.cboDeducteeStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeStatus.FormattingEnabled = True
        Me.cboDeducteeStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Foreign Company"})
        Me.cboDeducteeStatus.Location = New System.Drawing.Point(80, 59)
        Me.cboDeducteeStatus.Name = "cboDeducteeStatus"
        Me.cboDeducteeStatus.Size = New System.Drawing.Size(134, 21)
        Me.cboDeducteeStatus.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cboDeducteeStatus, "Status")
        '
        'cboDeducteeWard
        '
        Me.cboDeducteeWard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeWard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeWard.FormattingEnabled = True
        Me.cboDeducteeWard.Location = New System.Drawing.Point(80, 82)
        Me.cboDeducteeWard.Name = "cboDeducteeWard"
        Me.cboDeducteeWard.Size = New System.Drawing.Size(134, 21)
        Me.cboDeducteeWard.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cboDeducteeWard, "Ward")
        '
        'grpDeducteeInfo
        '
        Me.grpDeducteeInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpDeducteeInfo.Controls.Add(Me.lnlPrintTable)
        Me.grpDeducteeInfo.Controls.Add(Me.lblBranch)
        Me.grpDeducteeInfo.Controls.Add(Me.cboBranch)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeResidentialStatus)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeWard)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeStatus)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeGroup)
        Me.grpDeducteeInfo.Controls.Add(Me.Label3)
        Me.grpDeducteeInfo.Controls.Add(Me.Label2)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeSection)
        Me.grpDeducteeInfo.Controls.Add(Me.sprPurchaserTransactionDetails)
        Me.grpDeducteeInfo.Controls.Add(Me.txtContactPerson)
        Me.grpDeducteeInfo.Controls.Add(Me.LblContactPerson)
        Me.grpDeducteeInfo.Controls.Add(Me.cboDeducteeState)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedAddr4)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedAddr3)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedAddr2)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeAddr4)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedGroup)
        Me.grpDeducteeInfo.Controls.Add(Me.cmdCancelDeductee)
        Me.grpDeducteeInfo.Controls.Add(Me.cmdAddupdateDeductee)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteePIN)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeRemark)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedRemark)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeCellNo)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedCellNo)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteePhone)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeStd)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedPhone)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedTDSCircle)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeEmail)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedEmail)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedPin)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedState)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeDistrict)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedDistrict)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedCity)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeCity)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeAddress3)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeAddress2)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeAddr1)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedAddr1)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDeducteeResStatus)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedStatus)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeName)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteePAN)
        Me.grpDeducteeInfo.Controls.Add(Me.txtDeducteeId)
        Me.grpDeducteeInfo.Controls.Add(Me.lblDedName)
        Me.grpDeducteeInfo.Controls.Add(Me.lnlDeducteePan)
        Me.grpDeducteeInfo.Controls.Add(Me.sprDeducteeTDSDetails)
        Me.grpDeducteeInfo.Controls.Add(Me.Label4)
        Me.grpDeducteeInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeducteeInfo.ForeColor = System.Drawing.Color.Navy
        Me.grpDeducteeInfo.Location = New System.Drawing.Point(314, 42)
        Me.grpDeducteeInfo.Name = "grpDeducteeInfo"
        Me.grpDeducteeInfo.Size = New System.Drawing.Size(690, 629)
        Me.grpDeducteeInfo.TabIndex = 17
        Me.grpDeducteeInfo.TabStop = False
        '
        'lnlPrintTable
        '
        Me.lnlPrintTable.AutoSize = True
        Me.lnlPrintTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlPrintTable.Location = New System.Drawing.Point(551, 230)
        Me.lnlPrintTable.Name = "lnlPrintTable"
        Me.lnlPrintTable.Size = New System.Drawing.Size(66, 15)
        Me.lnlPrintTable.TabIndex = 55
        Me.lnlPrintTable.TabStop = True
        Me.lnlPrintTable.Text = "Print Table"
        Me.ToolTip1.SetToolTip(Me.lnlPrintTable, "Click here to print transaction table.")
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.BackColor = System.Drawing.Color.Transparent
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.ForeColor = System.Drawing.Color.Black
        Me.lblBranch.Location = New System.Drawing.Point(221, 38)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(41, 13)
        Me.lblBranch.TabIndex = 54
        Me.lblBranch.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(283, 35)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(136, 21)
        Me.cboBranch.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cboBranch, "Branch")
        '
        'cboDeducteeResidentialStatus
        '
        Me.cboDeducteeResidentialStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeResidentialStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeResidentialStatus.FormattingEnabled = True
        Me.cboDeducteeResidentialStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboDeducteeResidentialStatus.Location = New System.Drawing.Point(283, 58)
        Me.cboDeducteeResidentialStatus.Name = "cboDeducteeResidentialStatus"
        Me.cboDeducteeResidentialStatus.Size = New System.Drawing.Size(136, 21)
        Me.cboDeducteeResidentialStatus.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cboDeducteeResidentialStatus, "Residential Status")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(18, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(618, 223)
        Me.Label4.TabIndex = 56
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdUpdate.Location = New System.Drawing.Point(882, 18)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(79, 24)
        Me.cmdUpdate.TabIndex = 228
        Me.cmdUpdate.Text = "&Modify"
        Me.ToolTip1.SetToolTip(Me.cmdUpdate, "Update existing record.")
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'cmdAddnew
        '
        Me.cmdAddnew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAddnew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddnew.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdAddnew.Location = New System.Drawing.Point(800, 18)
        Me.cmdAddnew.Name = "cmdAddnew"
        Me.cmdAddnew.Size = New System.Drawing.Size(79, 24)
        Me.cmdAddnew.TabIndex = 227
        Me.cmdAddnew.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddnew, "Click here to add new recod.only Name field is necessary.")
        Me.cmdAddnew.UseVisualStyleBackColor = True
        '
        'timBlinkAddUpdateButton
        '
        Me.timBlinkAddUpdateButton.Interval = 500
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Honeydew
        Me.ToolTip1.ForeColor = System.Drawing.Color.BlueViolet
        '
        'lblEmployeeHeading
        '
        Me.lblEmployeeHeading.AutoSize = True
        Me.lblEmployeeHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployeeHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblEmployeeHeading.Location = New System.Drawing.Point(316, 26)
        Me.lblEmployeeHeading.Name = "lblEmployeeHeading"
        Me.lblEmployeeHeading.Size = New System.Drawing.Size(158, 16)
        Me.lblEmployeeHeading.TabIndex = 236
        Me.lblEmployeeHeading.Text = "Employee Information"
        '
        'frmDeducteeIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 723)
        Me.Controls.Add(Me.lblEmployeeHeading)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdAddnew)
        Me.Controls.Add(Me.grpDeducteeInfo)
        Me.Controls.Add(Me.GroupBox2)
        Me.KeyPreview = True
        Me.Name = "frmDeducteeIndex"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.mnuAssesseeList.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picEmployeeCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeducteeTDSDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeducteeTDSDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPurchaserTransactionDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPurchaserTransactionDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeducteeInfo.ResumeLayout(False)
        Me.grpDeducteeInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
