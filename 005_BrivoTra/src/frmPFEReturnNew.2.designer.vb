Partial Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPFEReturnNew))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnShowECRSummary = New System.Windows.Forms.Button()
        Me.lnkNotesOnABRY = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkNotesOnPMGKY = New System.Windows.Forms.LinkLabel()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.chkUseAadhaarName = New System.Windows.Forms.CheckBox()
        Me.cboECRType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUploadECR = New System.Windows.Forms.Button()
        Me.btnGenerateECRFile = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnFillFromSalaryDetails = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.blbHeading = New System.Windows.Forms.Label()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpECRSummary = New System.Windows.Forms.GroupBox()
        Me.btnCloseECRSummary = New System.Windows.Forms.Button()
        Me.txtTotalBenefit = New System.Windows.Forms.TextBox()
        Me.txtTotalInspectionChargesAc2NetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalNetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalRemittedInECR = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtTotalRefundAdvanceAc1NetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalRefundAdvanceAc1Remitted = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtTotalEDLIAc22InspectionChargesNetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalEDLIAc22InspectionChargesRemitted = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtTotalEDLIAc22AdminChargesNetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalEDLIAc22AdminChargesRemitted = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtTotalInspectionChargesAc2Remitted = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtTotalAdminChargesAc2NetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalAdminChargesAc2Remitted = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtEDLIContributionAc21NetPayable = New System.Windows.Forms.TextBox()
        Me.txtEDLIContributionAc21Remitted = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtEmployerShare1Ac1NetPayable = New System.Windows.Forms.TextBox()
        Me.txtEmployerShare1Ac1Benefit = New System.Windows.Forms.TextBox()
        Me.txtEmployerShare1Ac1Remitted = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtTotalEPSContributionAc10NetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalEPSContributionAc10Benefit = New System.Windows.Forms.TextBox()
        Me.txtTotalEPSContributionAc10Remitted = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTotalEmployeeShareAc1NetPayable = New System.Windows.Forms.TextBox()
        Me.txtTotalEmployeeShareAc1Benefit = New System.Windows.Forms.TextBox()
        Me.txtTotalEmployeeShareAc1Remitted = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblTotalContributionRemitted = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblRefundOfAdvancesRemitted = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblEDLIContributionRemitted = New System.Windows.Forms.Label()
        Me.lblUDLIContributionUANCount = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblEPSContributionRemitted = New System.Windows.Forms.Label()
        Me.lblEPSContributionUANCount = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblEmployerContributionRemitted = New System.Windows.Forms.Label()
        Me.lblEmployerShareUANCount = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblEmployeeContributionRemitted = New System.Windows.Forms.Label()
        Me.lblEmployeeShareUANCount = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblNCPDays = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblEDLIWages = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblEPSWages = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblEPFWages = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblGrossWages = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblNoOfUAN = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpArrearECR = New System.Windows.Forms.GroupBox()
        Me.sprArrearECR = New FarPoint.Win.Spread.FpSpread()
        Me.sprArrearECR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpECR = New System.Windows.Forms.GroupBox()
        Me.sprECR = New FarPoint.Win.Spread.FpSpread()
        Me.sprECR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpECRSummary.SuspendLayout()
        Me.grpArrearECR.SuspendLayout()
        CType(Me.sprArrearECR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprArrearECR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpECR.SuspendLayout()
        CType(Me.sprECR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprECR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnShowECRSummary)
        Me.Panel1.Controls.Add(Me.lnkNotesOnABRY)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lnkNotesOnPMGKY)
        Me.Panel1.Controls.Add(Me.lblNote)
        Me.Panel1.Controls.Add(Me.chkUseAadhaarName)
        Me.Panel1.Controls.Add(Me.cboECRType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnUploadECR)
        Me.Panel1.Controls.Add(Me.btnGenerateECRFile)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnFillFromSalaryDetails)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.blbHeading)
        Me.Panel1.Controls.Add(Me.mskDateTo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.mskDateFrom)
        Me.Panel1.Controls.Add(Me.lblFrom)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1371, 146)
        Me.Panel1.TabIndex = 0
        '
        'btnShowECRSummary
        '
        Me.btnShowECRSummary.BackColor = System.Drawing.Color.Transparent
        Me.btnShowECRSummary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShowECRSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowECRSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowECRSummary.Image = CType(resources.GetObject("btnShowECRSummary.Image"), System.Drawing.Image)
        Me.btnShowECRSummary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowECRSummary.Location = New System.Drawing.Point(1105, 68)
        Me.btnShowECRSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowECRSummary.Name = "btnShowECRSummary"
        Me.btnShowECRSummary.Size = New System.Drawing.Size(178, 31)
        Me.btnShowECRSummary.TabIndex = 409
        Me.btnShowECRSummary.Text = "Show ECR Summary"
        Me.btnShowECRSummary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnShowECRSummary.UseVisualStyleBackColor = False
        '
        'lnkNotesOnABRY
        '
        Me.lnkNotesOnABRY.AutoSize = True
        Me.lnkNotesOnABRY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNotesOnABRY.ForeColor = System.Drawing.Color.Blue
        Me.lnkNotesOnABRY.LinkColor = System.Drawing.Color.Red
        Me.lnkNotesOnABRY.Location = New System.Drawing.Point(408, 126)
        Me.lnkNotesOnABRY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNotesOnABRY.Name = "lnkNotesOnABRY"
        Me.lnkNotesOnABRY.Size = New System.Drawing.Size(330, 20)
        Me.lnkNotesOnABRY.TabIndex = 408
        Me.lnkNotesOnABRY.TabStop = True
        Me.lnkNotesOnABRY.Text = "Notes on ABRY EPF Salary Deduction"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(836, 123)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 18)
        Me.Label3.TabIndex = 407
        Me.Label3.Text = "Eligible for PMGKY /ABRY(* Read Notes on PMGKY / ABRY)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightGreen
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(806, 124)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 19)
        Me.Label2.TabIndex = 406
        '
        'lnkNotesOnPMGKY
        '
        Me.lnkNotesOnPMGKY.AutoSize = True
        Me.lnkNotesOnPMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNotesOnPMGKY.ForeColor = System.Drawing.Color.Blue
        Me.lnkNotesOnPMGKY.LinkColor = System.Drawing.Color.Red
        Me.lnkNotesOnPMGKY.Location = New System.Drawing.Point(8, 123)
        Me.lnkNotesOnPMGKY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNotesOnPMGKY.Name = "lnkNotesOnPMGKY"
        Me.lnkNotesOnPMGKY.Size = New System.Drawing.Size(345, 20)
        Me.lnkNotesOnPMGKY.TabIndex = 405
        Me.lnkNotesOnPMGKY.TabStop = True
        Me.lnkNotesOnPMGKY.Text = "Notes on PMGKY EPF Salary Deduction"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Maroon
        Me.lblNote.Location = New System.Drawing.Point(8, 100)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(891, 18)
        Me.lblNote.TabIndex = 404
        Me.lblNote.Text = "Note: Arrear Amount if any will be excluded in ECR Type as seperate ArrearECR fil" & _
    "e need to submitt in case of Arrear."
        '
        'chkUseAadhaarName
        '
        Me.chkUseAadhaarName.AutoSize = True
        Me.chkUseAadhaarName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseAadhaarName.Location = New System.Drawing.Point(396, 55)
        Me.chkUseAadhaarName.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseAadhaarName.Name = "chkUseAadhaarName"
        Me.chkUseAadhaarName.Size = New System.Drawing.Size(469, 24)
        Me.chkUseAadhaarName.TabIndex = 403
        Me.chkUseAadhaarName.Text = "Use Employee Name as Aadhaar Name as given in Master"
        Me.chkUseAadhaarName.UseVisualStyleBackColor = True
        '
        'cboECRType
        '
        Me.cboECRType.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboECRType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboECRType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboECRType.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboECRType.FormattingEnabled = True
        Me.cboECRType.Items.AddRange(New Object() {"ECR", "Arrear ECR"})
        Me.cboECRType.Location = New System.Drawing.Point(272, 58)
        Me.cboECRType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboECRType.Name = "cboECRType"
        Me.cboECRType.Size = New System.Drawing.Size(115, 25)
        Me.cboECRType.TabIndex = 402
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 62)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 18)
        Me.Label1.TabIndex = 401
        Me.Label1.Text = "ECR Submission Type"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(1007, 4)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(97, 31)
        Me.btnPreview.TabIndex = 400
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(1105, 4)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(93, 31)
        Me.btnDelete.TabIndex = 399
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUploadECR
        '
        Me.btnUploadECR.BackColor = System.Drawing.Color.Transparent
        Me.btnUploadECR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUploadECR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadECR.Image = CType(resources.GetObject("btnUploadECR.Image"), System.Drawing.Image)
        Me.btnUploadECR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUploadECR.Location = New System.Drawing.Point(1105, 37)
        Me.btnUploadECR.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUploadECR.Name = "btnUploadECR"
        Me.btnUploadECR.Size = New System.Drawing.Size(179, 31)
        Me.btnUploadECR.TabIndex = 197
        Me.btnUploadECR.Text = "&Upload ECR            "
        Me.btnUploadECR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUploadECR.UseVisualStyleBackColor = False
        '
        'btnGenerateECRFile
        '
        Me.btnGenerateECRFile.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateECRFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateECRFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateECRFile.Image = CType(resources.GetObject("btnGenerateECRFile.Image"), System.Drawing.Image)
        Me.btnGenerateECRFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateECRFile.Location = New System.Drawing.Point(921, 37)
        Me.btnGenerateECRFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateECRFile.Name = "btnGenerateECRFile"
        Me.btnGenerateECRFile.Size = New System.Drawing.Size(183, 31)
        Me.btnGenerateECRFile.TabIndex = 196
        Me.btnGenerateECRFile.Text = "Generate ECR File     "
        Me.btnGenerateECRFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateECRFile.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1200, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 31)
        Me.btnClose.TabIndex = 195
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnFillFromSalaryDetails
        '
        Me.btnFillFromSalaryDetails.BackColor = System.Drawing.Color.Transparent
        Me.btnFillFromSalaryDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSalaryDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSalaryDetails.Image = CType(resources.GetObject("btnFillFromSalaryDetails.Image"), System.Drawing.Image)
        Me.btnFillFromSalaryDetails.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillFromSalaryDetails.Location = New System.Drawing.Point(921, 69)
        Me.btnFillFromSalaryDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromSalaryDetails.Name = "btnFillFromSalaryDetails"
        Me.btnFillFromSalaryDetails.Size = New System.Drawing.Size(183, 31)
        Me.btnFillFromSalaryDetails.TabIndex = 194
        Me.btnFillFromSalaryDetails.Text = "Fill From Salary Details"
        Me.btnFillFromSalaryDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillFromSalaryDetails.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(921, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 193
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'blbHeading
        '
        Me.blbHeading.BackColor = System.Drawing.Color.Transparent
        Me.blbHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blbHeading.ForeColor = System.Drawing.Color.Black
        Me.blbHeading.Location = New System.Drawing.Point(423, 4)
        Me.blbHeading.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.blbHeading.Name = "blbHeading"
        Me.blbHeading.Size = New System.Drawing.Size(387, 70)
        Me.blbHeading.TabIndex = 191
        Me.blbHeading.Text = "PF - UAN Based ECR Challan cum Return Submission"
        Me.blbHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(272, 31)
        Me.mskDateTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(115, 23)
        Me.mskDateTo.TabIndex = 188
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 18)
        Me.Label4.TabIndex = 187
        Me.Label4.Text = "F.Y."
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(201, 34)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(28, 18)
        Me.lblTo.TabIndex = 190
        Me.lblTo.Text = "To"
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(77, 4)
        Me.cboFinancialYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(115, 25)
        Me.cboFinancialYear.TabIndex = 185
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(77, 31)
        Me.mskDateFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(115, 23)
        Me.mskDateFrom.TabIndex = 187
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(8, 34)
        Me.lblFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(48, 18)
        Me.lblFrom.TabIndex = 189
        Me.lblFrom.Text = "From"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(201, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 18)
        Me.Label5.TabIndex = 188
        Me.Label5.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(272, 4)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(115, 25)
        Me.cboMonth.TabIndex = 186
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.grpECRSummary)
        Me.Panel2.Controls.Add(Me.grpArrearECR)
        Me.Panel2.Controls.Add(Me.grpECR)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 146)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1371, 583)
        Me.Panel2.TabIndex = 1
        '
        'grpECRSummary
        '
        Me.grpECRSummary.Controls.Add(Me.btnCloseECRSummary)
        Me.grpECRSummary.Controls.Add(Me.txtTotalBenefit)
        Me.grpECRSummary.Controls.Add(Me.txtTotalInspectionChargesAc2NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalNetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalRemittedInECR)
        Me.grpECRSummary.Controls.Add(Me.Label53)
        Me.grpECRSummary.Controls.Add(Me.txtTotalRefundAdvanceAc1NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalRefundAdvanceAc1Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label52)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEDLIAc22InspectionChargesNetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEDLIAc22InspectionChargesRemitted)
        Me.grpECRSummary.Controls.Add(Me.Label51)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEDLIAc22AdminChargesNetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEDLIAc22AdminChargesRemitted)
        Me.grpECRSummary.Controls.Add(Me.Label50)
        Me.grpECRSummary.Controls.Add(Me.Label49)
        Me.grpECRSummary.Controls.Add(Me.txtTotalInspectionChargesAc2Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label48)
        Me.grpECRSummary.Controls.Add(Me.txtTotalAdminChargesAc2NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalAdminChargesAc2Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label47)
        Me.grpECRSummary.Controls.Add(Me.Label46)
        Me.grpECRSummary.Controls.Add(Me.txtEDLIContributionAc21NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtEDLIContributionAc21Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label45)
        Me.grpECRSummary.Controls.Add(Me.txtEmployerShare1Ac1NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtEmployerShare1Ac1Benefit)
        Me.grpECRSummary.Controls.Add(Me.txtEmployerShare1Ac1Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label44)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEPSContributionAc10NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEPSContributionAc10Benefit)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEPSContributionAc10Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label43)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEmployeeShareAc1NetPayable)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEmployeeShareAc1Benefit)
        Me.grpECRSummary.Controls.Add(Me.txtTotalEmployeeShareAc1Remitted)
        Me.grpECRSummary.Controls.Add(Me.Label42)
        Me.grpECRSummary.Controls.Add(Me.Label41)
        Me.grpECRSummary.Controls.Add(Me.Label40)
        Me.grpECRSummary.Controls.Add(Me.Label39)
        Me.grpECRSummary.Controls.Add(Me.Label38)
        Me.grpECRSummary.Controls.Add(Me.lblTotalContributionRemitted)
        Me.grpECRSummary.Controls.Add(Me.Label36)
        Me.grpECRSummary.Controls.Add(Me.lblRefundOfAdvancesRemitted)
        Me.grpECRSummary.Controls.Add(Me.Label34)
        Me.grpECRSummary.Controls.Add(Me.lblEDLIContributionRemitted)
        Me.grpECRSummary.Controls.Add(Me.lblUDLIContributionUANCount)
        Me.grpECRSummary.Controls.Add(Me.Label31)
        Me.grpECRSummary.Controls.Add(Me.lblEPSContributionRemitted)
        Me.grpECRSummary.Controls.Add(Me.lblEPSContributionUANCount)
        Me.grpECRSummary.Controls.Add(Me.Label28)
        Me.grpECRSummary.Controls.Add(Me.lblEmployerContributionRemitted)
        Me.grpECRSummary.Controls.Add(Me.lblEmployerShareUANCount)
        Me.grpECRSummary.Controls.Add(Me.Label25)
        Me.grpECRSummary.Controls.Add(Me.lblEmployeeContributionRemitted)
        Me.grpECRSummary.Controls.Add(Me.lblEmployeeShareUANCount)
        Me.grpECRSummary.Controls.Add(Me.Label22)
        Me.grpECRSummary.Controls.Add(Me.Label21)
        Me.grpECRSummary.Controls.Add(Me.Label20)
        Me.grpECRSummary.Controls.Add(Me.Label19)
        Me.grpECRSummary.Controls.Add(Me.Label18)
        Me.grpECRSummary.Controls.Add(Me.lblNCPDays)
        Me.grpECRSummary.Controls.Add(Me.Label16)
        Me.grpECRSummary.Controls.Add(Me.lblEDLIWages)
        Me.grpECRSummary.Controls.Add(Me.Label14)
        Me.grpECRSummary.Controls.Add(Me.lblEPSWages)
        Me.grpECRSummary.Controls.Add(Me.Label12)
        Me.grpECRSummary.Controls.Add(Me.lblEPFWages)
        Me.grpECRSummary.Controls.Add(Me.Label10)
        Me.grpECRSummary.Controls.Add(Me.Label9)
        Me.grpECRSummary.Controls.Add(Me.lblGrossWages)
        Me.grpECRSummary.Controls.Add(Me.Label7)
        Me.grpECRSummary.Controls.Add(Me.lblNoOfUAN)
        Me.grpECRSummary.Controls.Add(Me.Label6)
        Me.grpECRSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpECRSummary.ForeColor = System.Drawing.Color.Maroon
        Me.grpECRSummary.Location = New System.Drawing.Point(12, 5)
        Me.grpECRSummary.Name = "grpECRSummary"
        Me.grpECRSummary.Size = New System.Drawing.Size(1134, 562)
        Me.grpECRSummary.TabIndex = 2
        Me.grpECRSummary.TabStop = False
        Me.grpECRSummary.Text = "ECR Summary"
        Me.grpECRSummary.Visible = False
        '
        'btnCloseECRSummary
        '
        Me.btnCloseECRSummary.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseECRSummary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseECRSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseECRSummary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseECRSummary.Location = New System.Drawing.Point(1005, 9)
        Me.btnCloseECRSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseECRSummary.Name = "btnCloseECRSummary"
        Me.btnCloseECRSummary.Size = New System.Drawing.Size(76, 31)
        Me.btnCloseECRSummary.TabIndex = 196
        Me.btnCloseECRSummary.Text = "Close"
        Me.btnCloseECRSummary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseECRSummary.UseVisualStyleBackColor = False
        '
        'txtTotalBenefit
        '
        Me.txtTotalBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalBenefit.Location = New System.Drawing.Point(662, 526)
        Me.txtTotalBenefit.Name = "txtTotalBenefit"
        Me.txtTotalBenefit.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalBenefit.TabIndex = 72
        Me.txtTotalBenefit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalInspectionChargesAc2NetPayable
        '
        Me.txtTotalInspectionChargesAc2NetPayable.Location = New System.Drawing.Point(953, 399)
        Me.txtTotalInspectionChargesAc2NetPayable.Name = "txtTotalInspectionChargesAc2NetPayable"
        Me.txtTotalInspectionChargesAc2NetPayable.ReadOnly = True
        Me.txtTotalInspectionChargesAc2NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalInspectionChargesAc2NetPayable.TabIndex = 71
        Me.txtTotalInspectionChargesAc2NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNetPayable
        '
        Me.txtTotalNetPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalNetPayable.Location = New System.Drawing.Point(953, 526)
        Me.txtTotalNetPayable.Name = "txtTotalNetPayable"
        Me.txtTotalNetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalNetPayable.TabIndex = 70
        Me.txtTotalNetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalRemittedInECR
        '
        Me.txtTotalRemittedInECR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalRemittedInECR.Location = New System.Drawing.Point(434, 526)
        Me.txtTotalRemittedInECR.Name = "txtTotalRemittedInECR"
        Me.txtTotalRemittedInECR.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalRemittedInECR.TabIndex = 69
        Me.txtTotalRemittedInECR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(7, 528)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(51, 20)
        Me.Label53.TabIndex = 68
        Me.Label53.Text = "Total"
        '
        'txtTotalRefundAdvanceAc1NetPayable
        '
        Me.txtTotalRefundAdvanceAc1NetPayable.Location = New System.Drawing.Point(953, 494)
        Me.txtTotalRefundAdvanceAc1NetPayable.Name = "txtTotalRefundAdvanceAc1NetPayable"
        Me.txtTotalRefundAdvanceAc1NetPayable.ReadOnly = True
        Me.txtTotalRefundAdvanceAc1NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalRefundAdvanceAc1NetPayable.TabIndex = 67
        Me.txtTotalRefundAdvanceAc1NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalRefundAdvanceAc1Remitted
        '
        Me.txtTotalRefundAdvanceAc1Remitted.Location = New System.Drawing.Point(434, 494)
        Me.txtTotalRefundAdvanceAc1Remitted.Name = "txtTotalRefundAdvanceAc1Remitted"
        Me.txtTotalRefundAdvanceAc1Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalRefundAdvanceAc1Remitted.TabIndex = 66
        Me.txtTotalRefundAdvanceAc1Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(7, 496)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(248, 20)
        Me.Label52.TabIndex = 65
        Me.Label52.Text = "Total Refund of Advance (A/c 1)"
        '
        'txtTotalEDLIAc22InspectionChargesNetPayable
        '
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.Location = New System.Drawing.Point(953, 460)
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.Name = "txtTotalEDLIAc22InspectionChargesNetPayable"
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.ReadOnly = True
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.TabIndex = 64
        Me.txtTotalEDLIAc22InspectionChargesNetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEDLIAc22InspectionChargesRemitted
        '
        Me.txtTotalEDLIAc22InspectionChargesRemitted.Location = New System.Drawing.Point(434, 460)
        Me.txtTotalEDLIAc22InspectionChargesRemitted.Name = "txtTotalEDLIAc22InspectionChargesRemitted"
        Me.txtTotalEDLIAc22InspectionChargesRemitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEDLIAc22InspectionChargesRemitted.TabIndex = 63
        Me.txtTotalEDLIAc22InspectionChargesRemitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(282, 462)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(96, 20)
        Me.Label51.TabIndex = 62
        Me.Label51.Text = "Inspection *"
        '
        'txtTotalEDLIAc22AdminChargesNetPayable
        '
        Me.txtTotalEDLIAc22AdminChargesNetPayable.Location = New System.Drawing.Point(953, 434)
        Me.txtTotalEDLIAc22AdminChargesNetPayable.Name = "txtTotalEDLIAc22AdminChargesNetPayable"
        Me.txtTotalEDLIAc22AdminChargesNetPayable.ReadOnly = True
        Me.txtTotalEDLIAc22AdminChargesNetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEDLIAc22AdminChargesNetPayable.TabIndex = 61
        Me.txtTotalEDLIAc22AdminChargesNetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEDLIAc22AdminChargesRemitted
        '
        Me.txtTotalEDLIAc22AdminChargesRemitted.Location = New System.Drawing.Point(434, 434)
        Me.txtTotalEDLIAc22AdminChargesRemitted.Name = "txtTotalEDLIAc22AdminChargesRemitted"
        Me.txtTotalEDLIAc22AdminChargesRemitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEDLIAc22AdminChargesRemitted.TabIndex = 60
        Me.txtTotalEDLIAc22AdminChargesRemitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(282, 436)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(127, 20)
        Me.Label50.TabIndex = 59
        Me.Label50.Text = "Administration *"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(7, 449)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(222, 20)
        Me.Label49.TabIndex = 58
        Me.Label49.Text = "Total EDLI Charges (A/c 22)"
        '
        'txtTotalInspectionChargesAc2Remitted
        '
        Me.txtTotalInspectionChargesAc2Remitted.Location = New System.Drawing.Point(434, 399)
        Me.txtTotalInspectionChargesAc2Remitted.Name = "txtTotalInspectionChargesAc2Remitted"
        Me.txtTotalInspectionChargesAc2Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalInspectionChargesAc2Remitted.TabIndex = 57
        Me.txtTotalInspectionChargesAc2Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(282, 401)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(96, 20)
        Me.Label48.TabIndex = 56
        Me.Label48.Text = "Inspection *"
        '
        'txtTotalAdminChargesAc2NetPayable
        '
        Me.txtTotalAdminChargesAc2NetPayable.Location = New System.Drawing.Point(953, 373)
        Me.txtTotalAdminChargesAc2NetPayable.Name = "txtTotalAdminChargesAc2NetPayable"
        Me.txtTotalAdminChargesAc2NetPayable.ReadOnly = True
        Me.txtTotalAdminChargesAc2NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalAdminChargesAc2NetPayable.TabIndex = 55
        Me.txtTotalAdminChargesAc2NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalAdminChargesAc2Remitted
        '
        Me.txtTotalAdminChargesAc2Remitted.Location = New System.Drawing.Point(434, 373)
        Me.txtTotalAdminChargesAc2Remitted.Name = "txtTotalAdminChargesAc2Remitted"
        Me.txtTotalAdminChargesAc2Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalAdminChargesAc2Remitted.TabIndex = 54
        Me.txtTotalAdminChargesAc2Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(282, 375)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(127, 20)
        Me.Label47.TabIndex = 53
        Me.Label47.Text = "Administration *"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(7, 382)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(207, 20)
        Me.Label46.TabIndex = 52
        Me.Label46.Text = "Total EPF Charges (A/c 2)"
        '
        'txtEDLIContributionAc21NetPayable
        '
        Me.txtEDLIContributionAc21NetPayable.Location = New System.Drawing.Point(953, 338)
        Me.txtEDLIContributionAc21NetPayable.Name = "txtEDLIContributionAc21NetPayable"
        Me.txtEDLIContributionAc21NetPayable.ReadOnly = True
        Me.txtEDLIContributionAc21NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtEDLIContributionAc21NetPayable.TabIndex = 51
        Me.txtEDLIContributionAc21NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEDLIContributionAc21Remitted
        '
        Me.txtEDLIContributionAc21Remitted.Location = New System.Drawing.Point(434, 338)
        Me.txtEDLIContributionAc21Remitted.Name = "txtEDLIContributionAc21Remitted"
        Me.txtEDLIContributionAc21Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtEDLIContributionAc21Remitted.TabIndex = 50
        Me.txtEDLIContributionAc21Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(7, 343)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(337, 20)
        Me.Label45.TabIndex = 49
        Me.Label45.Text = "Total EDLI Contribution (ER Share A/c 21) *"
        '
        'txtEmployerShare1Ac1NetPayable
        '
        Me.txtEmployerShare1Ac1NetPayable.Location = New System.Drawing.Point(953, 312)
        Me.txtEmployerShare1Ac1NetPayable.Name = "txtEmployerShare1Ac1NetPayable"
        Me.txtEmployerShare1Ac1NetPayable.ReadOnly = True
        Me.txtEmployerShare1Ac1NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtEmployerShare1Ac1NetPayable.TabIndex = 48
        Me.txtEmployerShare1Ac1NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployerShare1Ac1Benefit
        '
        Me.txtEmployerShare1Ac1Benefit.Location = New System.Drawing.Point(662, 312)
        Me.txtEmployerShare1Ac1Benefit.Name = "txtEmployerShare1Ac1Benefit"
        Me.txtEmployerShare1Ac1Benefit.Size = New System.Drawing.Size(152, 24)
        Me.txtEmployerShare1Ac1Benefit.TabIndex = 47
        Me.txtEmployerShare1Ac1Benefit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployerShare1Ac1Remitted
        '
        Me.txtEmployerShare1Ac1Remitted.Location = New System.Drawing.Point(434, 312)
        Me.txtEmployerShare1Ac1Remitted.Name = "txtEmployerShare1Ac1Remitted"
        Me.txtEmployerShare1Ac1Remitted.ReadOnly = True
        Me.txtEmployerShare1Ac1Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtEmployerShare1Ac1Remitted.TabIndex = 46
        Me.txtEmployerShare1Ac1Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(7, 314)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(425, 20)
        Me.Label44.TabIndex = 45
        Me.Label44.Text = "Total Difference between EPF && EPS  (ER Share A/c 1)"
        '
        'txtTotalEPSContributionAc10NetPayable
        '
        Me.txtTotalEPSContributionAc10NetPayable.Location = New System.Drawing.Point(953, 286)
        Me.txtTotalEPSContributionAc10NetPayable.Name = "txtTotalEPSContributionAc10NetPayable"
        Me.txtTotalEPSContributionAc10NetPayable.ReadOnly = True
        Me.txtTotalEPSContributionAc10NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEPSContributionAc10NetPayable.TabIndex = 44
        Me.txtTotalEPSContributionAc10NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEPSContributionAc10Benefit
        '
        Me.txtTotalEPSContributionAc10Benefit.Location = New System.Drawing.Point(662, 286)
        Me.txtTotalEPSContributionAc10Benefit.Name = "txtTotalEPSContributionAc10Benefit"
        Me.txtTotalEPSContributionAc10Benefit.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEPSContributionAc10Benefit.TabIndex = 43
        Me.txtTotalEPSContributionAc10Benefit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEPSContributionAc10Remitted
        '
        Me.txtTotalEPSContributionAc10Remitted.Location = New System.Drawing.Point(434, 286)
        Me.txtTotalEPSContributionAc10Remitted.Name = "txtTotalEPSContributionAc10Remitted"
        Me.txtTotalEPSContributionAc10Remitted.ReadOnly = True
        Me.txtTotalEPSContributionAc10Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEPSContributionAc10Remitted.TabIndex = 42
        Me.txtTotalEPSContributionAc10Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(7, 288)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(244, 20)
        Me.Label43.TabIndex = 41
        Me.Label43.Text = "Total EPS Contribution (A/c 10)"
        '
        'txtTotalEmployeeShareAc1NetPayable
        '
        Me.txtTotalEmployeeShareAc1NetPayable.Location = New System.Drawing.Point(953, 259)
        Me.txtTotalEmployeeShareAc1NetPayable.Name = "txtTotalEmployeeShareAc1NetPayable"
        Me.txtTotalEmployeeShareAc1NetPayable.ReadOnly = True
        Me.txtTotalEmployeeShareAc1NetPayable.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEmployeeShareAc1NetPayable.TabIndex = 40
        Me.txtTotalEmployeeShareAc1NetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEmployeeShareAc1Benefit
        '
        Me.txtTotalEmployeeShareAc1Benefit.Location = New System.Drawing.Point(662, 259)
        Me.txtTotalEmployeeShareAc1Benefit.Name = "txtTotalEmployeeShareAc1Benefit"
        Me.txtTotalEmployeeShareAc1Benefit.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEmployeeShareAc1Benefit.TabIndex = 39
        Me.txtTotalEmployeeShareAc1Benefit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalEmployeeShareAc1Remitted
        '
        Me.txtTotalEmployeeShareAc1Remitted.Location = New System.Drawing.Point(434, 259)
        Me.txtTotalEmployeeShareAc1Remitted.Name = "txtTotalEmployeeShareAc1Remitted"
        Me.txtTotalEmployeeShareAc1Remitted.ReadOnly = True
        Me.txtTotalEmployeeShareAc1Remitted.Size = New System.Drawing.Size(152, 24)
        Me.txtTotalEmployeeShareAc1Remitted.TabIndex = 38
        Me.txtTotalEmployeeShareAc1Remitted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(7, 261)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(310, 20)
        Me.Label42.TabIndex = 37
        Me.Label42.Text = "Total EPF Contribution EE Share (A/c 1)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(982, 216)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(110, 20)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "Net Payable"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(595, 208)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(376, 47)
        Me.Label40.TabIndex = 35
        Me.Label40.Text = "Upfront Benefit ABRY (may vary depending on online applicability as EPF)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(390, 216)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(187, 20)
        Me.Label39.TabIndex = 34
        Me.Label39.Text = "Remitted as per ECR"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(5, 216)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 20)
        Me.Label38.TabIndex = 33
        Me.Label38.Text = "Details"
        '
        'lblTotalContributionRemitted
        '
        Me.lblTotalContributionRemitted.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalContributionRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalContributionRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalContributionRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblTotalContributionRemitted.Location = New System.Drawing.Point(842, 178)
        Me.lblTotalContributionRemitted.Name = "lblTotalContributionRemitted"
        Me.lblTotalContributionRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblTotalContributionRemitted.TabIndex = 32
        Me.lblTotalContributionRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(498, 178)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(240, 20)
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "Total Contribution Remitted"
        '
        'lblRefundOfAdvancesRemitted
        '
        Me.lblRefundOfAdvancesRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRefundOfAdvancesRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefundOfAdvancesRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblRefundOfAdvancesRemitted.Location = New System.Drawing.Point(842, 157)
        Me.lblRefundOfAdvancesRemitted.Name = "lblRefundOfAdvancesRemitted"
        Me.lblRefundOfAdvancesRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblRefundOfAdvancesRemitted.TabIndex = 30
        Me.lblRefundOfAdvancesRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(498, 157)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(201, 20)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Total Refund of Advances"
        '
        'lblEDLIContributionRemitted
        '
        Me.lblEDLIContributionRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEDLIContributionRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDLIContributionRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblEDLIContributionRemitted.Location = New System.Drawing.Point(842, 136)
        Me.lblEDLIContributionRemitted.Name = "lblEDLIContributionRemitted"
        Me.lblEDLIContributionRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblEDLIContributionRemitted.TabIndex = 28
        Me.lblEDLIContributionRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUDLIContributionUANCount
        '
        Me.lblUDLIContributionUANCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUDLIContributionUANCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUDLIContributionUANCount.ForeColor = System.Drawing.Color.Black
        Me.lblUDLIContributionUANCount.Location = New System.Drawing.Point(735, 136)
        Me.lblUDLIContributionUANCount.Name = "lblUDLIContributionUANCount"
        Me.lblUDLIContributionUANCount.Size = New System.Drawing.Size(96, 20)
        Me.lblUDLIContributionUANCount.TabIndex = 27
        Me.lblUDLIContributionUANCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(498, 136)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(142, 20)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "EDLI Contribution"
        '
        'lblEPSContributionRemitted
        '
        Me.lblEPSContributionRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEPSContributionRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPSContributionRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblEPSContributionRemitted.Location = New System.Drawing.Point(842, 115)
        Me.lblEPSContributionRemitted.Name = "lblEPSContributionRemitted"
        Me.lblEPSContributionRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblEPSContributionRemitted.TabIndex = 25
        Me.lblEPSContributionRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEPSContributionUANCount
        '
        Me.lblEPSContributionUANCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEPSContributionUANCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPSContributionUANCount.ForeColor = System.Drawing.Color.Black
        Me.lblEPSContributionUANCount.Location = New System.Drawing.Point(735, 115)
        Me.lblEPSContributionUANCount.Name = "lblEPSContributionUANCount"
        Me.lblEPSContributionUANCount.Size = New System.Drawing.Size(96, 20)
        Me.lblEPSContributionUANCount.TabIndex = 24
        Me.lblEPSContributionUANCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(497, 115)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(137, 20)
        Me.Label28.TabIndex = 23
        Me.Label28.Text = "EPS Contribution"
        '
        'lblEmployerContributionRemitted
        '
        Me.lblEmployerContributionRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmployerContributionRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployerContributionRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblEmployerContributionRemitted.Location = New System.Drawing.Point(842, 94)
        Me.lblEmployerContributionRemitted.Name = "lblEmployerContributionRemitted"
        Me.lblEmployerContributionRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblEmployerContributionRemitted.TabIndex = 22
        Me.lblEmployerContributionRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEmployerShareUANCount
        '
        Me.lblEmployerShareUANCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmployerShareUANCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployerShareUANCount.ForeColor = System.Drawing.Color.Black
        Me.lblEmployerShareUANCount.Location = New System.Drawing.Point(735, 94)
        Me.lblEmployerShareUANCount.Name = "lblEmployerShareUANCount"
        Me.lblEmployerShareUANCount.Size = New System.Drawing.Size(96, 20)
        Me.lblEmployerShareUANCount.TabIndex = 21
        Me.lblEmployerShareUANCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(497, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(205, 20)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "EPF ER (Employer) Share"
        '
        'lblEmployeeContributionRemitted
        '
        Me.lblEmployeeContributionRemitted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmployeeContributionRemitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeContributionRemitted.ForeColor = System.Drawing.Color.Black
        Me.lblEmployeeContributionRemitted.Location = New System.Drawing.Point(842, 73)
        Me.lblEmployeeContributionRemitted.Name = "lblEmployeeContributionRemitted"
        Me.lblEmployeeContributionRemitted.Size = New System.Drawing.Size(169, 20)
        Me.lblEmployeeContributionRemitted.TabIndex = 19
        Me.lblEmployeeContributionRemitted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEmployeeShareUANCount
        '
        Me.lblEmployeeShareUANCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEmployeeShareUANCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeShareUANCount.ForeColor = System.Drawing.Color.Black
        Me.lblEmployeeShareUANCount.Location = New System.Drawing.Point(735, 73)
        Me.lblEmployeeShareUANCount.Name = "lblEmployeeShareUANCount"
        Me.lblEmployeeShareUANCount.Size = New System.Drawing.Size(96, 20)
        Me.lblEmployeeShareUANCount.TabIndex = 18
        Me.lblEmployeeShareUANCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(497, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(207, 20)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "EPF EE (Employee) Share"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(838, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(192, 20)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Contribution Remitted"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(731, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 20)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "UAN Count"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(498, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 20)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Description"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 20)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Description"
        '
        'lblNCPDays
        '
        Me.lblNCPDays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNCPDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCPDays.ForeColor = System.Drawing.Color.Black
        Me.lblNCPDays.Location = New System.Drawing.Point(206, 157)
        Me.lblNCPDays.Name = "lblNCPDays"
        Me.lblNCPDays.Size = New System.Drawing.Size(169, 20)
        Me.lblNCPDays.TabIndex = 12
        Me.lblNCPDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 157)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 20)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "NCP Days"
        '
        'lblEDLIWages
        '
        Me.lblEDLIWages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEDLIWages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDLIWages.ForeColor = System.Drawing.Color.Black
        Me.lblEDLIWages.Location = New System.Drawing.Point(206, 136)
        Me.lblEDLIWages.Name = "lblEDLIWages"
        Me.lblEDLIWages.Size = New System.Drawing.Size(169, 20)
        Me.lblEDLIWages.TabIndex = 10
        Me.lblEDLIWages.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 20)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "EDLI Wages"
        '
        'lblEPSWages
        '
        Me.lblEPSWages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEPSWages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPSWages.ForeColor = System.Drawing.Color.Black
        Me.lblEPSWages.Location = New System.Drawing.Point(206, 115)
        Me.lblEPSWages.Name = "lblEPSWages"
        Me.lblEPSWages.Size = New System.Drawing.Size(169, 20)
        Me.lblEPSWages.TabIndex = 8
        Me.lblEPSWages.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(7, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 20)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "EPS Wages"
        '
        'lblEPFWages
        '
        Me.lblEPFWages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEPFWages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPFWages.ForeColor = System.Drawing.Color.Black
        Me.lblEPFWages.Location = New System.Drawing.Point(206, 94)
        Me.lblEPFWages.Name = "lblEPFWages"
        Me.lblEPFWages.Size = New System.Drawing.Size(169, 20)
        Me.lblEPFWages.TabIndex = 6
        Me.lblEPFWages.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(7, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 20)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "EPF Wages"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(264, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Total"
        '
        'lblGrossWages
        '
        Me.lblGrossWages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGrossWages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrossWages.ForeColor = System.Drawing.Color.Black
        Me.lblGrossWages.Location = New System.Drawing.Point(206, 73)
        Me.lblGrossWages.Name = "lblGrossWages"
        Me.lblGrossWages.Size = New System.Drawing.Size(169, 20)
        Me.lblGrossWages.TabIndex = 3
        Me.lblGrossWages.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(7, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 20)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Gross Wages"
        '
        'lblNoOfUAN
        '
        Me.lblNoOfUAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNoOfUAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfUAN.ForeColor = System.Drawing.Color.Black
        Me.lblNoOfUAN.Location = New System.Drawing.Point(206, 23)
        Me.lblNoOfUAN.Name = "lblNoOfUAN"
        Me.lblNoOfUAN.Size = New System.Drawing.Size(169, 20)
        Me.lblNoOfUAN.TabIndex = 1
        Me.lblNoOfUAN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Total Number of UAN"
        '
        'grpArrearECR
        '
        Me.grpArrearECR.Controls.Add(Me.sprArrearECR)
        Me.grpArrearECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpArrearECR.Location = New System.Drawing.Point(77, 22)
        Me.grpArrearECR.Margin = New System.Windows.Forms.Padding(4)
        Me.grpArrearECR.Name = "grpArrearECR"
        Me.grpArrearECR.Padding = New System.Windows.Forms.Padding(4)
        Me.grpArrearECR.Size = New System.Drawing.Size(59, 58)
        Me.grpArrearECR.TabIndex = 1
        Me.grpArrearECR.TabStop = False
        Me.grpArrearECR.Text = "Arrear ECR"
        Me.grpArrearECR.Visible = False
        '
        'sprArrearECR
        '
        Me.sprArrearECR.About = "3.0.2004.2005"
        Me.sprArrearECR.AccessibleDescription = "sprArrearECR, Sheet1, Row 0, Column 0, "
        Me.sprArrearECR.BackColor = System.Drawing.Color.Transparent
        Me.sprArrearECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprArrearECR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprArrearECR.Location = New System.Drawing.Point(8, 23)
        Me.sprArrearECR.Margin = New System.Windows.Forms.Padding(4)
        Me.sprArrearECR.Name = "sprArrearECR"
        Me.sprArrearECR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprArrearECR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprArrearECR_Sheet1})
        Me.sprArrearECR.Size = New System.Drawing.Size(1271, 361)
        Me.sprArrearECR.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprArrearECR.TextTipAppearance = TipAppearance1
        Me.sprArrearECR.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprArrearECR_Sheet1
        '
        Me.sprArrearECR_Sheet1.Reset()
        Me.sprArrearECR_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprArrearECR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprArrearECR_Sheet1.ColumnCount = 9
        Me.sprArrearECR_Sheet1.RowCount = 1
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "UAN"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Arrear EPF Wages "
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Arrear EPS Wages"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Arrear EDLI Wages"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Employee share EPF"
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Employer Share EPF "
        Me.sprArrearECR_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Pension Fund Contribution "
        Me.sprArrearECR_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprArrearECR_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprArrearECR_Sheet1.ColumnHeader.Rows.Get(0).Height = 41.0!
        Me.sprArrearECR_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprArrearECR_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprArrearECR_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprArrearECR_Sheet1.Columns.Get(0).Locked = False
        Me.sprArrearECR_Sheet1.Columns.Get(0).Visible = False
        Me.sprArrearECR_Sheet1.Columns.Get(0).Width = 53.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "############"
        Me.sprArrearECR_Sheet1.Columns.Get(1).CellType = MaskCellType1
        Me.sprArrearECR_Sheet1.Columns.Get(1).Label = "UAN"
        Me.sprArrearECR_Sheet1.Columns.Get(1).Width = 99.0!
        TextCellType1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprArrearECR_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprArrearECR_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprArrearECR_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprArrearECR_Sheet1.Columns.Get(2).Width = 244.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 100000000000.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprArrearECR_Sheet1.Columns.Get(3).Label = "Arrear EPF Wages "
        Me.sprArrearECR_Sheet1.Columns.Get(3).Width = 91.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 100000000000.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprArrearECR_Sheet1.Columns.Get(4).Label = "Arrear EPS Wages"
        Me.sprArrearECR_Sheet1.Columns.Get(4).Width = 88.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 100000000000.0R
        NumberCellType4.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprArrearECR_Sheet1.Columns.Get(5).Label = "Arrear EDLI Wages"
        Me.sprArrearECR_Sheet1.Columns.Get(5).Width = 91.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 100000000000.0R
        NumberCellType5.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(6).CellType = NumberCellType5
        Me.sprArrearECR_Sheet1.Columns.Get(6).Label = "Employee share EPF"
        Me.sprArrearECR_Sheet1.Columns.Get(6).Width = 93.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 100000000000.0R
        NumberCellType6.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.sprArrearECR_Sheet1.Columns.Get(7).Label = "Employer Share EPF "
        Me.sprArrearECR_Sheet1.Columns.Get(7).Width = 88.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 100000000000.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprArrearECR_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.sprArrearECR_Sheet1.Columns.Get(8).Label = "Pension Fund Contribution "
        Me.sprArrearECR_Sheet1.Columns.Get(8).Width = 98.0!
        Me.sprArrearECR_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprArrearECR_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprArrearECR_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprArrearECR_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprArrearECR_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprArrearECR_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprArrearECR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpECR
        '
        Me.grpECR.BackColor = System.Drawing.Color.Transparent
        Me.grpECR.Controls.Add(Me.sprECR)
        Me.grpECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpECR.Location = New System.Drawing.Point(4, 5)
        Me.grpECR.Margin = New System.Windows.Forms.Padding(4)
        Me.grpECR.Name = "grpECR"
        Me.grpECR.Padding = New System.Windows.Forms.Padding(4)
        Me.grpECR.Size = New System.Drawing.Size(57, 53)
        Me.grpECR.TabIndex = 0
        Me.grpECR.TabStop = False
        Me.grpECR.Text = "ECR"
        Me.grpECR.Visible = False
        '
        'sprECR
        '
        Me.sprECR.About = "3.0.2004.2005"
        Me.sprECR.AccessibleDescription = "sprECR, Sheet1, Row 0, Column 0, "
        Me.sprECR.BackColor = System.Drawing.Color.Transparent
        Me.sprECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprECR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprECR.Location = New System.Drawing.Point(12, 37)
        Me.sprECR.Margin = New System.Windows.Forms.Padding(4)
        Me.sprECR.Name = "sprECR"
        Me.sprECR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprECR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprECR_Sheet1})
        Me.sprECR.Size = New System.Drawing.Size(1323, 419)
        Me.sprECR.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprECR.TextTipAppearance = TipAppearance2
        Me.sprECR.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprECR_Sheet1
        '
        Me.sprECR_Sheet1.Reset()
        Me.sprECR_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprECR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprECR_Sheet1.ColumnCount = 12
        Me.sprECR_Sheet1.RowCount = 1
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "UAN"
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Gross Wages"
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "EPF Wages"
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "EPS Wages "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "EDLI Wages "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Employee Share Remitted "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "EPS Contribution Remitted "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Employer Share Remitted "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "NCP (Non Contributing Period) Days "
        Me.sprECR_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Refund of Advances"
        Me.sprECR_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprECR_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprECR_Sheet1.ColumnHeader.Rows.Get(0).Height = 52.0!
        Me.sprECR_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 10000000000.0R
        NumberCellType8.MinimumValue = -10000000.0R
        Me.sprECR_Sheet1.Columns.Get(0).CellType = NumberCellType8
        Me.sprECR_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprECR_Sheet1.Columns.Get(0).Locked = False
        Me.sprECR_Sheet1.Columns.Get(0).Visible = False
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "############"
        Me.sprECR_Sheet1.Columns.Get(1).CellType = MaskCellType2
        Me.sprECR_Sheet1.Columns.Get(1).Label = "UAN"
        Me.sprECR_Sheet1.Columns.Get(1).Width = 112.0!
        TextCellType2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprECR_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprECR_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprECR_Sheet1.Columns.Get(2).Width = 181.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 9999999999999.0R
        NumberCellType9.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(3).CellType = NumberCellType9
        Me.sprECR_Sheet1.Columns.Get(3).Label = "Gross Wages"
        Me.sprECR_Sheet1.Columns.Get(3).Width = 76.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 100000000000.0R
        NumberCellType10.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(4).CellType = NumberCellType10
        Me.sprECR_Sheet1.Columns.Get(4).Label = "EPF Wages"
        Me.sprECR_Sheet1.Columns.Get(4).Width = 69.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 10000000000.0R
        NumberCellType11.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(5).CellType = NumberCellType11
        Me.sprECR_Sheet1.Columns.Get(5).Label = "EPS Wages "
        Me.sprECR_Sheet1.Columns.Get(5).Width = 69.0!
        NumberCellType12.DecimalPlaces = 0
        NumberCellType12.MaximumValue = 100000000000.0R
        NumberCellType12.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(6).CellType = NumberCellType12
        Me.sprECR_Sheet1.Columns.Get(6).Label = "EDLI Wages "
        Me.sprECR_Sheet1.Columns.Get(6).Width = 68.0!
        NumberCellType13.DecimalPlaces = 0
        NumberCellType13.MaximumValue = 100000000000.0R
        NumberCellType13.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(7).CellType = NumberCellType13
        Me.sprECR_Sheet1.Columns.Get(7).Label = "Employee Share Remitted "
        Me.sprECR_Sheet1.Columns.Get(7).Width = 72.0!
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.MaximumValue = 1000000000000.0R
        NumberCellType14.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(8).CellType = NumberCellType14
        Me.sprECR_Sheet1.Columns.Get(8).Label = "EPS Contribution Remitted "
        Me.sprECR_Sheet1.Columns.Get(8).Width = 83.0!
        NumberCellType15.DecimalPlaces = 0
        NumberCellType15.MaximumValue = 10000000000.0R
        NumberCellType15.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(9).CellType = NumberCellType15
        Me.sprECR_Sheet1.Columns.Get(9).Label = "Employer Share Remitted "
        Me.sprECR_Sheet1.Columns.Get(9).Width = 76.0!
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 31.0R
        NumberCellType16.MinimumValue = 0R
        Me.sprECR_Sheet1.Columns.Get(10).CellType = NumberCellType16
        Me.sprECR_Sheet1.Columns.Get(10).Label = "NCP (Non Contributing Period) Days "
        Me.sprECR_Sheet1.Columns.Get(10).Width = 97.0!
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 10000000000.0R
        NumberCellType17.MinimumValue = -10000000000.0R
        Me.sprECR_Sheet1.Columns.Get(11).CellType = NumberCellType17
        Me.sprECR_Sheet1.Columns.Get(11).Label = "Refund of Advances"
        Me.sprECR_Sheet1.Columns.Get(11).Width = 68.0!
        Me.sprECR_Sheet1.DataAutoCellTypes = False
        Me.sprECR_Sheet1.DataAutoHeadings = False
        Me.sprECR_Sheet1.DataAutoSizeColumns = False
        Me.sprECR_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprECR_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprECR_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprECR_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprECR_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprECR_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprECR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmPFEReturnNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1371, 729)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPFEReturnNew"
        Me.Text = "PF - UAN Based ECR Challan cum Return Submission'"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.grpECRSummary.ResumeLayout(False)
        Me.grpECRSummary.PerformLayout()
        Me.grpArrearECR.ResumeLayout(False)
        CType(Me.sprArrearECR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprArrearECR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpECR.ResumeLayout(False)
        CType(Me.sprECR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprECR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
