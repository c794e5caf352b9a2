Partial Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormProfessionTax))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuPrintSheet = New System.Windows.Forms.MenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.butMTR6 = New System.Windows.Forms.Button()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.butClose = New System.Windows.Forms.Button()
        Me.cboMonths = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.butSave1 = New System.Windows.Forms.Button()
        Me.labReadOnly = New System.Windows.Forms.Label()
        Me.butDelete1 = New System.Windows.Forms.Button()
        Me.butPrint1 = New System.Windows.Forms.Button()
        Me.butPreview1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtInterestAmount = New System.Windows.Forms.TextBox()
        Me.txtBSTRCNO = New System.Windows.Forms.TextBox()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.txtProfessionTaxRegCertfctNo = New System.Windows.Forms.TextBox()
        Me.txtNetAmountPayable = New System.Windows.Forms.TextBox()
        Me.txtLessExcessPaid = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtProfessionPlace = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.sprEmployeeMonthly_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprEmployeeMonthly = New FarPoint.Win.Spread.FpSpread()
        Me.txtCertificateNo = New System.Windows.Forms.TextBox()
        Me.tpdtPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.tpdtPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.tpdtDatedfrom = New System.Windows.Forms.MaskedTextBox()
        Me.tpdtDatedto = New System.Windows.Forms.MaskedTextBox()
        Me.tpdtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkEC = New System.Windows.Forms.CheckBox()
        Me.chkRC = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtGRN = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sprChallandet = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallandet_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.CboLocPTtaxOff = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sprTaxesOnEmployments = New FarPoint.Win.Spread.FpSpread()
        Me.sprTaxesOnEmployments_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprEmployeeMonthly_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployeeMonthly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprChallandet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallandet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTaxesOnEmployments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTaxesOnEmployments_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Index = -1
        Me.mnuPrintSheet.Text = ""
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.butMTR6)
        Me.Panel2.Controls.Add(Me.btnValidate)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.lblDeductorName)
        Me.Panel2.Controls.Add(Me.butClose)
        Me.Panel2.Controls.Add(Me.cboMonths)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.butSave1)
        Me.Panel2.Controls.Add(Me.labReadOnly)
        Me.Panel2.Controls.Add(Me.butDelete1)
        Me.Panel2.Controls.Add(Me.butPrint1)
        Me.Panel2.Controls.Add(Me.butPreview1)
        Me.Panel2.Location = New System.Drawing.Point(4, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1219, 88)
        Me.Panel2.TabIndex = 911
        '
        'butMTR6
        '
        Me.butMTR6.BackColor = System.Drawing.SystemColors.Control
        Me.butMTR6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butMTR6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butMTR6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butMTR6.ForeColor = System.Drawing.Color.BlueViolet
        Me.butMTR6.Location = New System.Drawing.Point(616, 57)
        Me.butMTR6.Name = "butMTR6"
        Me.butMTR6.Size = New System.Drawing.Size(175, 26)
        Me.butMTR6.TabIndex = 916
        Me.butMTR6.Text = "&MVAT-PT Challan (MTR-6)"
        Me.butMTR6.UseVisualStyleBackColor = False
        '
        'btnValidate
        '
        Me.btnValidate.BackColor = System.Drawing.SystemColors.Control
        Me.btnValidate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidate.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnValidate.Location = New System.Drawing.Point(486, 57)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(128, 26)
        Me.btnValidate.TabIndex = 915
        Me.btnValidate.Text = "&MVAT-PT eReturn"
        Me.btnValidate.UseVisualStyleBackColor = False
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 300
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.Location = New System.Drawing.Point(83, 57)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(125, 25)
        Me.cboBranch.TabIndex = 914
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(8, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 17)
        Me.Label20.TabIndex = 913
        Me.Label20.Text = "Branch"
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblDeductorName.Location = New System.Drawing.Point(380, 13)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(52, 17)
        Me.lblDeductorName.TabIndex = 911
        Me.lblDeductorName.Text = "Month"
        '
        'butClose
        '
        Me.butClose.BackColor = System.Drawing.SystemColors.Control
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.butClose.Location = New System.Drawing.Point(794, 57)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(66, 26)
        Me.butClose.TabIndex = 910
        Me.butClose.Text = "&Close"
        Me.butClose.UseVisualStyleBackColor = False
        '
        'cboMonths
        '
        Me.cboMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonths.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonths.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonths.Location = New System.Drawing.Point(83, 29)
        Me.cboMonths.Name = "cboMonths"
        Me.cboMonths.Size = New System.Drawing.Size(125, 25)
        Me.cboMonths.TabIndex = 4
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(8, 29)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 17)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Month"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(8, 5)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(37, 17)
        Me.Label51.TabIndex = 1
        Me.Label51.Text = "F.Y."
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFY.Location = New System.Drawing.Point(83, 1)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(125, 25)
        Me.cboFY.TabIndex = 2
        '
        'butSave1
        '
        Me.butSave1.BackColor = System.Drawing.SystemColors.Control
        Me.butSave1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSave1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSave1.ForeColor = System.Drawing.Color.BlueViolet
        Me.butSave1.Location = New System.Drawing.Point(215, 57)
        Me.butSave1.Name = "butSave1"
        Me.butSave1.Size = New System.Drawing.Size(66, 26)
        Me.butSave1.TabIndex = 588
        Me.butSave1.Text = "&Save"
        Me.butSave1.UseVisualStyleBackColor = False
        '
        'labReadOnly
        '
        Me.labReadOnly.AutoSize = True
        Me.labReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.labReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labReadOnly.ForeColor = System.Drawing.Color.Red
        Me.labReadOnly.Location = New System.Drawing.Point(484, 29)
        Me.labReadOnly.Name = "labReadOnly"
        Me.labReadOnly.Size = New System.Drawing.Size(220, 18)
        Me.labReadOnly.TabIndex = 592
        Me.labReadOnly.Text = "Filled From Payment Details"
        Me.labReadOnly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labReadOnly.Visible = False
        '
        'butDelete1
        '
        Me.butDelete1.BackColor = System.Drawing.SystemColors.Control
        Me.butDelete1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butDelete1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDelete1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDelete1.ForeColor = System.Drawing.Color.BlueViolet
        Me.butDelete1.Location = New System.Drawing.Point(419, 57)
        Me.butDelete1.Name = "butDelete1"
        Me.butDelete1.Size = New System.Drawing.Size(66, 26)
        Me.butDelete1.TabIndex = 591
        Me.butDelete1.Text = "&Delete"
        Me.butDelete1.UseVisualStyleBackColor = False
        '
        'butPrint1
        '
        Me.butPrint1.BackColor = System.Drawing.SystemColors.Control
        Me.butPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butPrint1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrint1.ForeColor = System.Drawing.Color.BlueViolet
        Me.butPrint1.Location = New System.Drawing.Point(352, 57)
        Me.butPrint1.Name = "butPrint1"
        Me.butPrint1.Size = New System.Drawing.Size(66, 26)
        Me.butPrint1.TabIndex = 590
        Me.butPrint1.Text = "&Print"
        Me.butPrint1.UseVisualStyleBackColor = False
        '
        'butPreview1
        '
        Me.butPreview1.BackColor = System.Drawing.SystemColors.Control
        Me.butPreview1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butPreview1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butPreview1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPreview1.ForeColor = System.Drawing.Color.BlueViolet
        Me.butPreview1.Location = New System.Drawing.Point(282, 57)
        Me.butPreview1.Name = "butPreview1"
        Me.butPreview1.Size = New System.Drawing.Size(68, 26)
        Me.butPreview1.TabIndex = 589
        Me.butPreview1.Text = "Pre&view"
        Me.butPreview1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(877, 21)
        Me.Label1.TabIndex = 594
        Me.Label1.Text = "FORM III  RETURN -CUM- CHALLAN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1016, 108)
        Me.Panel3.TabIndex = 912
        '
        'txtInterestAmount
        '
        Me.txtInterestAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterestAmount.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestAmount.Location = New System.Drawing.Point(679, 336)
        Me.txtInterestAmount.MaxLength = 11
        Me.txtInterestAmount.Name = "txtInterestAmount"
        Me.txtInterestAmount.Size = New System.Drawing.Size(202, 26)
        Me.txtInterestAmount.TabIndex = 8
        Me.txtInterestAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBSTRCNO
        '
        Me.txtBSTRCNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBSTRCNO.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSTRCNO.ForeColor = System.Drawing.Color.Blue
        Me.txtBSTRCNO.Location = New System.Drawing.Point(476, 3)
        Me.txtBSTRCNO.MaxLength = 15
        Me.txtBSTRCNO.Multiline = True
        Me.txtBSTRCNO.Name = "txtBSTRCNO"
        Me.txtBSTRCNO.Size = New System.Drawing.Size(154, 26)
        Me.txtBSTRCNO.TabIndex = 3
        '
        'txtTaxAmount
        '
        Me.txtTaxAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.txtTaxAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAmount.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAmount.Location = New System.Drawing.Point(679, 306)
        Me.txtTaxAmount.MaxLength = 11
        Me.txtTaxAmount.Multiline = True
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.Size = New System.Drawing.Size(202, 25)
        Me.txtTaxAmount.TabIndex = 6
        Me.txtTaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProfessionTaxRegCertfctNo
        '
        Me.txtProfessionTaxRegCertfctNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProfessionTaxRegCertfctNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfessionTaxRegCertfctNo.Location = New System.Drawing.Point(107, 3)
        Me.txtProfessionTaxRegCertfctNo.MaxLength = 15
        Me.txtProfessionTaxRegCertfctNo.Name = "txtProfessionTaxRegCertfctNo"
        Me.txtProfessionTaxRegCertfctNo.Size = New System.Drawing.Size(192, 26)
        Me.txtProfessionTaxRegCertfctNo.TabIndex = 1
        '
        'txtNetAmountPayable
        '
        Me.txtNetAmountPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.txtNetAmountPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmountPayable.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountPayable.Location = New System.Drawing.Point(679, 395)
        Me.txtNetAmountPayable.MaxLength = 11
        Me.txtNetAmountPayable.Name = "txtNetAmountPayable"
        Me.txtNetAmountPayable.Size = New System.Drawing.Size(202, 26)
        Me.txtNetAmountPayable.TabIndex = 12
        Me.txtNetAmountPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLessExcessPaid
        '
        Me.txtLessExcessPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLessExcessPaid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLessExcessPaid.Location = New System.Drawing.Point(679, 366)
        Me.txtLessExcessPaid.MaxLength = 11
        Me.txtLessExcessPaid.Name = "txtLessExcessPaid"
        Me.txtLessExcessPaid.Size = New System.Drawing.Size(202, 26)
        Me.txtLessExcessPaid.TabIndex = 10
        Me.txtLessExcessPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 22)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PTRC No."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(306, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "B.S.T.R.C. No. if any"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 307)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(547, 18)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Tax Amount"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 338)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(547, 19)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Interest Amount"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 368)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(547, 19)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Less - Excess tax paid . if any , in the previous Year / Qtr /Month"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 397)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(547, 18)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Net Amount payable "
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 481)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(307, 19)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Profession Tax Registration Certificate No."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(688, 463)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 18)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Period from"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(796, 463)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 18)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Period to"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 518)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 19)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Name"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(209, 516)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(672, 26)
        Me.txtName.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 546)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 18)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Address"
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(209, 543)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(672, 26)
        Me.txtAddress1.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(13, 606)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 18)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Date :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(13, 633)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 19)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Place :"
        '
        'TxtProfessionPlace
        '
        Me.TxtProfessionPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtProfessionPlace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProfessionPlace.Location = New System.Drawing.Point(209, 627)
        Me.TxtProfessionPlace.MaxLength = 50
        Me.TxtProfessionPlace.Name = "TxtProfessionPlace"
        Me.TxtProfessionPlace.Size = New System.Drawing.Size(117, 26)
        Me.TxtProfessionPlace.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(391, 630)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 18)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Designation"
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(478, 630)
        Me.txtDesignation.MaxLength = 50
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(403, 26)
        Me.txtDesignation.TabIndex = 27
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(209, 572)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(672, 26)
        Me.txtAddress2.TabIndex = 23
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(412, 659)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 28)
        Me.Label25.TabIndex = 576
        Me.Label25.Text = "Part I - B"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(66, 687)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(422, 27)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Table showing the number of employees during  the period from "
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(698, 688)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(154, 18)
        Me.Label21.TabIndex = 580
        Me.Label21.Text = "under different slabs "
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(103, 1134)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(816, 37)
        Me.Label19.TabIndex = 582
        Me.Label19.Text = "The figure of total number of employees salarywise shown in the above form I-B sho" & _
            "uld be shown in the column no ""No. of Employees ""  in Part I-A of this form."
        '
        'sprEmployeeMonthly_Sheet1
        '
        Me.sprEmployeeMonthly_Sheet1.Reset()
        Me.sprEmployeeMonthly_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEmployeeMonthly_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployeeMonthly_Sheet1.ColumnCount = 5
        Me.sprEmployeeMonthly_Sheet1.RowCount = 13
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 0).Locked = True
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 0).ParseFormatString = "n"
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 0).Value = 0
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 1).Locked = True
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 1).ParseFormatString = "n"
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 1).Value = 0
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 2).Locked = True
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 2).ParseFormatString = "n"
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 2).Value = 0
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 3).Locked = True
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 3).ParseFormatString = "n"
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 3).Value = 0
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 4).Locked = True
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 4).ParseFormatString = "n"
        Me.sprEmployeeMonthly_Sheet1.Cells.Get(12, 4).Value = 0
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Do not exceed Rs. 2,500"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Exceed Rs. 2,500 to Rs. 3,500"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Exceed Rs. 3,500 to Rs. 5,000"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Exceed Rs. 5,000 to Rs. 10,000"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Exceed Rs. 10,000"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployeeMonthly_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(0).Label = "Do not exceed Rs. 2,500"
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(0).Width = 96.0!
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(1).Label = "Exceed Rs. 2,500 to Rs. 3,500"
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(1).Width = 104.0!
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(2).Label = "Exceed Rs. 3,500 to Rs. 5,000"
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(2).Width = 113.0!
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(3).Label = "Exceed Rs. 5,000 to Rs. 10,000"
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(3).Width = 110.0!
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(4).Label = "Exceed Rs. 10,000"
        Me.sprEmployeeMonthly_Sheet1.Columns.Get(4).Width = 107.0!
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(0, 0).Value = "APR"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(1, 0).Value = "MAY"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(2, 0).Value = "JUN"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(3, 0).Value = "JUL"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(4, 0).Value = "AUG"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(5, 0).Value = "SEP"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(6, 0).Value = "OCT"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(7, 0).Value = "NOV"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(8, 0).Value = "DEC"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(9, 0).Value = "JAN"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(10, 0).Value = "FEB"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(11, 0).Value = "MAR"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Cells.Get(12, 0).Value = "Total"
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployeeMonthly_Sheet1.RowHeader.Columns.Get(0).Width = 44.0!
        Me.sprEmployeeMonthly_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(0).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(0).Label = "APR"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(1).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(1).Label = "MAY"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(2).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(2).Label = "JUN"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(3).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(3).Label = "JUL"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(4).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(4).Label = "AUG"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(5).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(5).Label = "SEP"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(6).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(6).Label = "OCT"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(7).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(7).Label = "NOV"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(8).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(8).Label = "DEC"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(9).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(9).Label = "JAN"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(10).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(10).Label = "FEB"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(11).Height = 24.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(11).Label = "MAR"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(12).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(12).Height = 33.0!
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(12).Label = "Total"
        Me.sprEmployeeMonthly_Sheet1.Rows.Get(12).Locked = True
        Me.sprEmployeeMonthly_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprEmployeeMonthly_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployeeMonthly_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprEmployeeMonthly
        '
        Me.sprEmployeeMonthly.About = "3.0.2004.2005"
        Me.sprEmployeeMonthly.AccessibleDescription = "sprEmployeeMonthly, Sheet1, Row 0, Column 0, "
        Me.sprEmployeeMonthly.BackColor = System.Drawing.Color.White
        Me.sprEmployeeMonthly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmployeeMonthly.ContextMenu = Me.ContextMenu1
        Me.sprEmployeeMonthly.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeMonthly.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprEmployeeMonthly.Location = New System.Drawing.Point(107, 718)
        Me.sprEmployeeMonthly.Name = "sprEmployeeMonthly"
        Me.sprEmployeeMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployeeMonthly.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeMonthly_Sheet1})
        Me.sprEmployeeMonthly.Size = New System.Drawing.Size(690, 413)
        Me.sprEmployeeMonthly.TabIndex = 33
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeMonthly.TextTipAppearance = TipAppearance1
        Me.sprEmployeeMonthly.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'txtCertificateNo
        '
        Me.txtCertificateNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificateNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNo.Location = New System.Drawing.Point(488, 483)
        Me.txtCertificateNo.MaxLength = 15
        Me.txtCertificateNo.Name = "txtCertificateNo"
        Me.txtCertificateNo.Size = New System.Drawing.Size(179, 26)
        Me.txtCertificateNo.TabIndex = 14
        '
        'tpdtPeriodFrom
        '
        Me.tpdtPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpdtPeriodFrom.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpdtPeriodFrom.Location = New System.Drawing.Point(678, 483)
        Me.tpdtPeriodFrom.Mask = "00/00/0000"
        Me.tpdtPeriodFrom.Name = "tpdtPeriodFrom"
        Me.tpdtPeriodFrom.Size = New System.Drawing.Size(96, 26)
        Me.tpdtPeriodFrom.TabIndex = 594
        Me.tpdtPeriodFrom.ValidatingType = GetType(Date)
        '
        'tpdtPeriodTo
        '
        Me.tpdtPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpdtPeriodTo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpdtPeriodTo.Location = New System.Drawing.Point(781, 483)
        Me.tpdtPeriodTo.Mask = "00/00/0000"
        Me.tpdtPeriodTo.Name = "tpdtPeriodTo"
        Me.tpdtPeriodTo.Size = New System.Drawing.Size(100, 26)
        Me.tpdtPeriodTo.TabIndex = 595
        Me.tpdtPeriodTo.ValidatingType = GetType(Date)
        '
        'tpdtDatedfrom
        '
        Me.tpdtDatedfrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpdtDatedfrom.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpdtDatedfrom.Location = New System.Drawing.Point(485, 684)
        Me.tpdtDatedfrom.Mask = "00/00/0000"
        Me.tpdtDatedfrom.Name = "tpdtDatedfrom"
        Me.tpdtDatedfrom.Size = New System.Drawing.Size(95, 26)
        Me.tpdtDatedfrom.TabIndex = 596
        Me.tpdtDatedfrom.ValidatingType = GetType(Date)
        '
        'tpdtDatedto
        '
        Me.tpdtDatedto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpdtDatedto.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpdtDatedto.Location = New System.Drawing.Point(602, 685)
        Me.tpdtDatedto.Mask = "00/00/0000"
        Me.tpdtDatedto.Name = "tpdtDatedto"
        Me.tpdtDatedto.Size = New System.Drawing.Size(93, 26)
        Me.tpdtDatedto.TabIndex = 597
        Me.tpdtDatedto.ValidatingType = GetType(Date)
        '
        'tpdtDate
        '
        Me.tpdtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpdtDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpdtDate.Location = New System.Drawing.Point(209, 598)
        Me.tpdtDate.Mask = "00/00/0000"
        Me.tpdtDate.Name = "tpdtDate"
        Me.tpdtDate.Size = New System.Drawing.Size(117, 26)
        Me.tpdtDate.TabIndex = 598
        Me.tpdtDate.ValidatingType = GetType(Date)
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtBranchName)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.txtBankName)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.chkEC)
        Me.Panel1.Controls.Add(Me.chkRC)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtTIN)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtGRN)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.sprChallandet)
        Me.Panel1.Controls.Add(Me.CboLocPTtaxOff)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtPAN)
        Me.Panel1.Controls.Add(Me.txtTAN)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.tpdtDate)
        Me.Panel1.Controls.Add(Me.tpdtDatedto)
        Me.Panel1.Controls.Add(Me.tpdtDatedfrom)
        Me.Panel1.Controls.Add(Me.tpdtPeriodTo)
        Me.Panel1.Controls.Add(Me.tpdtPeriodFrom)
        Me.Panel1.Controls.Add(Me.txtCertificateNo)
        Me.Panel1.Controls.Add(Me.sprEmployeeMonthly)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtAddress2)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.TxtProfessionPlace)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtAddress1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtLessExcessPaid)
        Me.Panel1.Controls.Add(Me.txtNetAmountPayable)
        Me.Panel1.Controls.Add(Me.txtProfessionTaxRegCertfctNo)
        Me.Panel1.Controls.Add(Me.txtTaxAmount)
        Me.Panel1.Controls.Add(Me.txtBSTRCNO)
        Me.Panel1.Controls.Add(Me.txtInterestAmount)
        Me.Panel1.Controls.Add(Me.sprTaxesOnEmployments)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 108)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 633)
        Me.Panel1.TabIndex = 1
        '
        'txtBranchName
        '
        Me.txtBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchName.Location = New System.Drawing.Point(490, 441)
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Size = New System.Drawing.Size(390, 22)
        Me.txtBranchName.TabIndex = 616
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(391, 447)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 17)
        Me.Label28.TabIndex = 615
        Me.Label28.Text = "Branch Name"
        '
        'txtBankName
        '
        Me.txtBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName.Location = New System.Drawing.Point(100, 443)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(271, 22)
        Me.txtBankName.TabIndex = 614
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(17, 443)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 17)
        Me.Label27.TabIndex = 613
        Me.Label27.Text = "Bank Name"
        '
        'chkEC
        '
        Me.chkEC.AutoSize = True
        Me.chkEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEC.Location = New System.Drawing.Point(360, 420)
        Me.chkEC.Name = "chkEC"
        Me.chkEC.Size = New System.Drawing.Size(61, 21)
        Me.chkEC.TabIndex = 612
        Me.chkEC.Text = "2) EC"
        Me.chkEC.UseVisualStyleBackColor = True
        '
        'chkRC
        '
        Me.chkRC.AutoSize = True
        Me.chkRC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRC.Location = New System.Drawing.Point(293, 420)
        Me.chkRC.Name = "chkRC"
        Me.chkRC.Size = New System.Drawing.Size(62, 21)
        Me.chkRC.TabIndex = 611
        Me.chkRC.Text = "1) RC"
        Me.chkRC.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(13, 421)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(474, 19)
        Me.Label26.TabIndex = 610
        Me.Label26.Text = "Type of Payment (for MTR-6 Challan)"
        '
        'txtTIN
        '
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.ForeColor = System.Drawing.Color.Blue
        Me.txtTIN.Location = New System.Drawing.Point(701, 3)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Multiline = True
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(179, 26)
        Me.txtTIN.TabIndex = 609
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(637, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 22)
        Me.Label23.TabIndex = 608
        Me.Label23.Text = "TIN"
        '
        'txtGRN
        '
        Me.txtGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGRN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGRN.ForeColor = System.Drawing.Color.Blue
        Me.txtGRN.Location = New System.Drawing.Point(701, 31)
        Me.txtGRN.MaxLength = 15
        Me.txtGRN.Multiline = True
        Me.txtGRN.Name = "txtGRN"
        Me.txtGRN.Size = New System.Drawing.Size(179, 26)
        Me.txtGRN.TabIndex = 607
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(516, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(163, 19)
        Me.Label22.TabIndex = 606
        Me.Label22.Text = "GRN"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(311, 1171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(271, 28)
        Me.Label6.TabIndex = 605
        Me.Label6.Text = "Detail of Amount already paid in Chalan"
        '
        'sprChallandet
        '
        Me.sprChallandet.About = "3.0.2004.2005"
        Me.sprChallandet.AccessibleDescription = "sprChallandet, Sheet1, Row 0, Column 0, "
        Me.sprChallandet.BackColor = System.Drawing.Color.Transparent
        Me.sprChallandet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprChallandet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprChallandet.Location = New System.Drawing.Point(107, 1202)
        Me.sprChallandet.Name = "sprChallandet"
        Me.sprChallandet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallandet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallandet_Sheet1})
        Me.sprChallandet.Size = New System.Drawing.Size(703, 340)
        Me.sprChallandet.TabIndex = 604
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallandet.TextTipAppearance = TipAppearance2
        Me.sprChallandet.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprChallandet_Sheet1
        '
        Me.sprChallandet_Sheet1.Reset()
        Me.sprChallandet_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallandet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallandet_Sheet1.ColumnCount = 6
        Me.sprChallandet_Sheet1.RowCount = 12
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Challan No/CIN"
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount(Rs.)"
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Payment Date"
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name of the Bank"
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch Name"
        Me.sprChallandet_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "SrNo"
        Me.sprChallandet_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprChallandet_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallandet_Sheet1.ColumnHeader.Rows.Get(0).Height = 51.0!
        Me.sprChallandet_Sheet1.Columns.Get(0).Label = "Challan No/CIN"
        Me.sprChallandet_Sheet1.Columns.Get(0).Width = 75.0!
        Me.sprChallandet_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprChallandet_Sheet1.Columns.Get(1).Label = "Amount(Rs.)"
        Me.sprChallandet_Sheet1.Columns.Get(1).Width = 87.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2010, 10, 22, 14, 26, 1, 0)
        DateTimeCellType1.TimeDefault = New Date(2010, 10, 22, 14, 26, 1, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallandet_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprChallandet_Sheet1.Columns.Get(2).Label = "Payment Date"
        Me.sprChallandet_Sheet1.Columns.Get(2).Width = 76.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Allahabad Bank", "Bank Of Baroda", "Bank Of India", "Bank of Maharashtra", "Canara Bank", "Central Bank Of India", "Corporation Bank", "Dena Bank", "Indian Bank", "Indian Overseas Bank", "I D B I", "Punjab National Bank", "R B I", "State Bank Of India", "State Bank of Bikaner&Jaipur", "State Bank of Hyderabad", "State Bank Of Indore", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Saurashtra", "State Bank of Travancore", "Syndicate Bank", "Union Bank Of India", "United Bank of India", "United Commercial Bank"}
        Me.sprChallandet_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprChallandet_Sheet1.Columns.Get(3).Label = "Name of the Bank"
        Me.sprChallandet_Sheet1.Columns.Get(3).Width = 177.0!
        Me.sprChallandet_Sheet1.Columns.Get(4).Label = "Branch Name"
        Me.sprChallandet_Sheet1.Columns.Get(4).Width = 136.0!
        Me.sprChallandet_Sheet1.Columns.Get(5).Label = "SrNo"
        Me.sprChallandet_Sheet1.Columns.Get(5).Visible = False
        Me.sprChallandet_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallandet_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprChallandet_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallandet_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprChallandet_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallandet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CboLocPTtaxOff
        '
        Me.CboLocPTtaxOff.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CboLocPTtaxOff.FormattingEnabled = True
        Me.CboLocPTtaxOff.Items.AddRange(New Object() {"01-Mumbai", "05-Thane", "06-Kalyan", "07-Palgar", "08-Nalasopara", "09-Pune", "10-Solapur", "11-Barshi", "12-Nashik", "13-Malegaon", "14-Dhule", "15-Jalgaon", "16-Ahmednagar", "17-Kolhapur", "18-Satara", "19-Sangli", "20-Ratnagiri", "21-Oras", "22-Nagpur", "23-Akola", "24-Amravati", "25-Vardha", "26-Yeotmal", "27-Chandrapur", "28-Gondia", "29-Khamgaon", "30-Gadchiroli", "31-Aurangabad", "32-Beed", "33-Parbhani", "34-Latur", "35-Nanded", "36-Osmanabad", "37-Jalna", "38-Bhandara", "39-Hingoli", "40-Nandurbar", "41-Raigad", "42-Washim"})
        Me.CboLocPTtaxOff.Location = New System.Drawing.Point(314, 31)
        Me.CboLocPTtaxOff.Name = "CboLocPTtaxOff"
        Me.CboLocPTtaxOff.Size = New System.Drawing.Size(196, 27)
        Me.CboLocPTtaxOff.TabIndex = 603
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(298, 18)
        Me.Label5.TabIndex = 602
        Me.Label5.Text = "Location of professional tax Officers"
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.ForeColor = System.Drawing.Color.Blue
        Me.txtPAN.Location = New System.Drawing.Point(901, 40)
        Me.txtPAN.MaxLength = 15
        Me.txtPAN.Multiline = True
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(202, 26)
        Me.txtPAN.TabIndex = 601
        Me.txtPAN.Visible = False
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.ForeColor = System.Drawing.Color.Blue
        Me.txtTAN.Location = New System.Drawing.Point(901, 73)
        Me.txtTAN.MaxLength = 15
        Me.txtTAN.Multiline = True
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(202, 25)
        Me.txtTAN.TabIndex = 600
        Me.txtTAN.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(581, 685)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 19)
        Me.Label4.TabIndex = 599
        Me.Label4.Text = "to"
        '
        'sprTaxesOnEmployments
        '
        Me.sprTaxesOnEmployments.About = "3.0.2004.2005"
        Me.sprTaxesOnEmployments.AccessibleDescription = "sprTaxesOnEmployments, Sheet1, Row 0, Column 0, Do not exceed Rs. 2,500"
        Me.sprTaxesOnEmployments.BackColor = System.Drawing.Color.White
        Me.sprTaxesOnEmployments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprTaxesOnEmployments.ContextMenu = Me.ContextMenu1
        Me.sprTaxesOnEmployments.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprTaxesOnEmployments.Location = New System.Drawing.Point(11, 59)
        Me.sprTaxesOnEmployments.Name = "sprTaxesOnEmployments"
        Me.sprTaxesOnEmployments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTaxesOnEmployments.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTaxesOnEmployments_Sheet1})
        Me.sprTaxesOnEmployments.Size = New System.Drawing.Size(870, 242)
        Me.sprTaxesOnEmployments.TabIndex = 4
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTaxesOnEmployments.TextTipAppearance = TipAppearance3
        Me.sprTaxesOnEmployments.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprTaxesOnEmployments_Sheet1
        '
        Me.sprTaxesOnEmployments_Sheet1.Reset()
        Me.sprTaxesOnEmployments_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTaxesOnEmployments_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTaxesOnEmployments_Sheet1.ColumnCount = 4
        Me.sprTaxesOnEmployments_Sheet1.RowCount = 6
        Me.sprTaxesOnEmployments_Sheet1.RowHeader.ColumnCount = 0
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 0).Value = "Do not exceed Rs. 2,500"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 1).Value = "Nil"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 3).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 3).ParseFormatString = "n"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(0, 3).Value = 0
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 0).Value = "Exceed Rs. 2,500 but do not exceed Rs. 3,500"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 1).Value = "Rs. 60"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 3).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 3).ParseFormatString = "n"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(1, 3).Value = 0
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 0).Value = "Exceed Rs. 3,500 but do not exceed Rs. 5,000"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 1).Value = "Rs. 120"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 3).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 3).ParseFormatString = "n"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(2, 3).Value = 0
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 0).Value = "Exceed Rs. 5,000 but do not exceed Rs. 10,000"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 1).Value = "Rs. 175"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 3).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 3).ParseFormatString = "n"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(3, 3).Value = 0
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 0).Locked = False
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 0).RowSpan = 2
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 0).Value = "Exceed Rs. 10,000  Rs. 2,500 per annum to be paid in the following manner "
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 1).Value = "(a) Rs. 200 per month except in the month of february"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 2).RowSpan = 2
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(4, 3).RowSpan = 2
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(5, 0).Value = "(a) Rs. 200 per month except in the month of february "
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(5, 1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(5, 1).Value = "(b) Rs. 300 for the month february"
        Me.sprTaxesOnEmployments_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.White
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employees whose monthly salaries. wages are "
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Rate of Tax per month"
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "No. of Employees"
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount of Tax deducted"
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTaxesOnEmployments_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(0).Label = "Employees whose monthly salaries. wages are "
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(0).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(0).Width = 262.0!
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(1).Label = "Rate of Tax per month"
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(1).Locked = True
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(1).Width = 192.0!
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(2).Label = "No. of Employees"
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(2).Width = 112.0!
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(3).Label = "Amount of Tax deducted"
        Me.sprTaxesOnEmployments_Sheet1.Columns.Get(3).Width = 155.0!
        Me.sprTaxesOnEmployments_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(0).Height = 29.0!
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(1).Height = 25.0!
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(2).Height = 27.0!
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(3).Height = 27.0!
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(4).Height = 32.0!
        Me.sprTaxesOnEmployments_Sheet1.Rows.Get(5).Height = 28.0!
        Me.sprTaxesOnEmployments_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmFormProfessionTax
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFormProfessionTax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form - Return Cum Challan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.sprEmployeeMonthly_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeMonthly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprChallandet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallandet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTaxesOnEmployments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTaxesOnEmployments_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
