Partial Class frmForm1ESIC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm1ESIC))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmdbulkPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtValidity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIDCardDispesary = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboempName = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPermanentPhone = New System.Windows.Forms.TextBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.txtPermanentEmail = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.txtDispensary = New System.Windows.Forms.TextBox()
        Me.txtBrOffice = New System.Windows.Forms.TextBox()
        Me.txtPresentEmail = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPresentPhone = New System.Windows.Forms.TextBox()
        Me.txtPermanentPin = New System.Windows.Forms.TextBox()
        Me.txtPermanentAdd2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPresentPin = New System.Windows.Forms.TextBox()
        Me.txtPermanentAdd1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtInsuranceNo = New System.Windows.Forms.TextBox()
        Me.txtPresentAdd2 = New System.Windows.Forms.TextBox()
        Me.txtPresentAdd1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkWidower = New System.Windows.Forms.CheckBox()
        Me.chkUnmarried = New System.Windows.Forms.CheckBox()
        Me.chkMarried = New System.Windows.Forms.CheckBox()
        Me.chkFemale = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkMale = New System.Windows.Forms.CheckBox()
        Me.txtIDCardEmployerAdd2 = New System.Windows.Forms.TextBox()
        Me.txtIDCardEmployerAdd = New System.Windows.Forms.TextBox()
        Me.sprNomineeDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprNomineeDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPrevPin = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.mskApptDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPrevEmployerAdd1 = New System.Windows.Forms.TextBox()
        Me.txtPrevEmployerName = New System.Windows.Forms.TextBox()
        Me.txtPrevEmployerCode = New System.Windows.Forms.TextBox()
        Me.txtPrevInsNo = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtEmployerAdd2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerAdd1 = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtEmployerCode = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.sprFamilyParticulars = New FarPoint.Win.Spread.FpSpread()
        Me.sprFamilyParticulars_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.mskIDCardApptDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtIDCardEmployersCode = New System.Windows.Forms.TextBox()
        Me.txtIDCardBrOffice = New System.Windows.Forms.TextBox()
        Me.txtIDCardInsNo = New System.Windows.Forms.TextBox()
        Me.mskDated = New System.Windows.Forms.MaskedTextBox()
        Me.txtIDCardName = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprNomineeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprNomineeDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprFamilyParticulars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFamilyParticulars_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.cmdbulkPrint)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 49)
        Me.Panel2.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(259, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 151
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(196, 18)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(62, 23)
        Me.btnPreview.TabIndex = 150
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(756, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(102, 23)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "FORM - 1"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(67, 18)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 23)
        Me.btnDelete.TabIndex = 149
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'cmdbulkPrint
        '
        Me.cmdbulkPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdbulkPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdbulkPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdbulkPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbulkPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdbulkPrint.Location = New System.Drawing.Point(132, 18)
        Me.cmdbulkPrint.Name = "cmdbulkPrint"
        Me.cmdbulkPrint.Size = New System.Drawing.Size(62, 23)
        Me.cmdbulkPrint.TabIndex = 146
        Me.cmdbulkPrint.Text = "&Print"
        Me.cmdbulkPrint.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(3, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(62, 23)
        Me.btnSave.TabIndex = 148
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(382, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "DECLARATION  FORM"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 977)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Name"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 1181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Dated"
        '
        'txtValidity
        '
        Me.txtValidity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValidity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValidity.Location = New System.Drawing.Point(174, 1207)
        Me.txtValidity.Name = "txtValidity"
        Me.txtValidity.Size = New System.Drawing.Size(100, 20)
        Me.txtValidity.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 953)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(488, 15)
        Me.Label6.TabIndex = 186
        Me.Label6.Text = "ESI Corporation Temporary Identity Card (Valid for 3 month from the date of appo" & _
            "intment)"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(33, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(827, 30)
        Me.Label4.TabIndex = 187
        Me.Label4.Text = "To be filled by employee after reading instruction overleaf. Two Postcard Size ph" & _
            "tographs to be attached with the form. This form is free of cost."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 662)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(778, 30)
        Me.Label11.TabIndex = 191
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(204, 14)
        Me.Label13.TabIndex = 193
        Me.Label13.Text = "(A) INSURED PERSON'S PARTICULARS"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(439, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(172, 14)
        Me.Label14.TabIndex = 194
        Me.Label14.Text = "(B) EMPLOYER'S PARTICULARS"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(2, 474)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(724, 14)
        Me.Label15.TabIndex = 195
        Me.Label15.Text = "(C) Details of Nominee u/s 71 of ESI Act 1948/Rule-56(2) of ESI (Central) Rules, " & _
            "1950 for payment of cash benefit in the event of death."
        '
        'txtIDCardDispesary
        '
        Me.txtIDCardDispesary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardDispesary.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardDispesary.Location = New System.Drawing.Point(174, 1080)
        Me.txtIDCardDispesary.Name = "txtIDCardDispesary"
        Me.txtIDCardDispesary.Size = New System.Drawing.Size(233, 20)
        Me.txtIDCardDispesary.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 692)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.txtIDCardEmployerAdd2)
        Me.GroupBox3.Controls.Add(Me.txtIDCardEmployerAdd)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.sprNomineeDetails)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.sprFamilyParticulars)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.mskIDCardApptDate)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtIDCardEmployersCode)
        Me.GroupBox3.Controls.Add(Me.txtIDCardDispesary)
        Me.GroupBox3.Controls.Add(Me.txtValidity)
        Me.GroupBox3.Controls.Add(Me.txtIDCardBrOffice)
        Me.GroupBox3.Controls.Add(Me.txtIDCardInsNo)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.mskDated)
        Me.GroupBox3.Controls.Add(Me.txtIDCardName)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(860, 1232)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboempName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPermanentPhone)
        Me.GroupBox1.Controls.Add(Me.txtFatherName)
        Me.GroupBox1.Controls.Add(Me.txtPermanentEmail)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.mskDOB)
        Me.GroupBox1.Controls.Add(Me.txtDispensary)
        Me.GroupBox1.Controls.Add(Me.txtBrOffice)
        Me.GroupBox1.Controls.Add(Me.txtPresentEmail)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtPresentPhone)
        Me.GroupBox1.Controls.Add(Me.txtPermanentPin)
        Me.GroupBox1.Controls.Add(Me.txtPermanentAdd2)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtPresentPin)
        Me.GroupBox1.Controls.Add(Me.txtPermanentAdd1)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtInsuranceNo)
        Me.GroupBox1.Controls.Add(Me.txtPresentAdd2)
        Me.GroupBox1.Controls.Add(Me.txtPresentAdd1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.chkWidower)
        Me.GroupBox1.Controls.Add(Me.chkUnmarried)
        Me.GroupBox1.Controls.Add(Me.chkMarried)
        Me.GroupBox1.Controls.Add(Me.chkFemale)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.chkMale)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(423, 414)
        Me.GroupBox1.TabIndex = 227
        Me.GroupBox1.TabStop = False
        '
        'cboempName
        '
        Me.cboempName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboempName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboempName.FormattingEnabled = True
        Me.cboempName.Location = New System.Drawing.Point(194, 41)
        Me.cboempName.Name = "cboempName"
        Me.cboempName.Size = New System.Drawing.Size(223, 22)
        Me.cboempName.TabIndex = 225
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "1) Insurance No."
        '
        'txtPermanentPhone
        '
        Me.txtPermanentPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentPhone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentPhone.Location = New System.Drawing.Point(229, 292)
        Me.txtPermanentPhone.Name = "txtPermanentPhone"
        Me.txtPermanentPhone.Size = New System.Drawing.Size(188, 20)
        Me.txtPermanentPhone.TabIndex = 19
        '
        'txtFatherName
        '
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherName.Location = New System.Drawing.Point(194, 72)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(223, 20)
        Me.txtFatherName.TabIndex = 2
        '
        'txtPermanentEmail
        '
        Me.txtPermanentEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentEmail.Location = New System.Drawing.Point(229, 318)
        Me.txtPermanentEmail.Name = "txtPermanentEmail"
        Me.txtPermanentEmail.Size = New System.Drawing.Size(188, 20)
        Me.txtPermanentEmail.TabIndex = 20
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 323)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(39, 15)
        Me.Label47.TabIndex = 224
        Me.Label47.Text = "Email"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(4, 297)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(43, 15)
        Me.Label46.TabIndex = 223
        Me.Label46.Text = "Phone"
        '
        'mskDOB
        '
        Me.mskDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDOB.Location = New System.Drawing.Point(194, 104)
        Me.mskDOB.Mask = "00/00/0000"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(100, 20)
        Me.mskDOB.TabIndex = 3
        Me.mskDOB.ValidatingType = GetType(Date)
        '
        'txtDispensary
        '
        Me.txtDispensary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDispensary.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDispensary.Location = New System.Drawing.Point(112, 377)
        Me.txtDispensary.Name = "txtDispensary"
        Me.txtDispensary.Size = New System.Drawing.Size(142, 20)
        Me.txtDispensary.TabIndex = 22
        '
        'txtBrOffice
        '
        Me.txtBrOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBrOffice.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBrOffice.Location = New System.Drawing.Point(112, 351)
        Me.txtBrOffice.Name = "txtBrOffice"
        Me.txtBrOffice.Size = New System.Drawing.Size(142, 20)
        Me.txtBrOffice.TabIndex = 21
        '
        'txtPresentEmail
        '
        Me.txtPresentEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPresentEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentEmail.Location = New System.Drawing.Point(53, 318)
        Me.txtPresentEmail.Name = "txtPresentEmail"
        Me.txtPresentEmail.Size = New System.Drawing.Size(172, 20)
        Me.txtPresentEmail.TabIndex = 15
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 379)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 18)
        Me.Label30.TabIndex = 215
        Me.Label30.Text = "Dispensary"
        '
        'txtPresentPhone
        '
        Me.txtPresentPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPresentPhone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentPhone.Location = New System.Drawing.Point(53, 292)
        Me.txtPresentPhone.Name = "txtPresentPhone"
        Me.txtPresentPhone.Size = New System.Drawing.Size(172, 20)
        Me.txtPresentPhone.TabIndex = 14
        '
        'txtPermanentPin
        '
        Me.txtPermanentPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentPin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentPin.Location = New System.Drawing.Point(229, 266)
        Me.txtPermanentPin.MaxLength = 6
        Me.txtPermanentPin.Name = "txtPermanentPin"
        Me.txtPermanentPin.Size = New System.Drawing.Size(188, 20)
        Me.txtPermanentPin.TabIndex = 18
        '
        'txtPermanentAdd2
        '
        Me.txtPermanentAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentAdd2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentAdd2.Location = New System.Drawing.Point(229, 240)
        Me.txtPermanentAdd2.Name = "txtPermanentAdd2"
        Me.txtPermanentAdd2.Size = New System.Drawing.Size(188, 20)
        Me.txtPermanentAdd2.TabIndex = 17
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 351)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 22)
        Me.Label29.TabIndex = 213
        Me.Label29.Text = "Branch Office"
        '
        'txtPresentPin
        '
        Me.txtPresentPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPresentPin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentPin.Location = New System.Drawing.Point(53, 264)
        Me.txtPresentPin.MaxLength = 6
        Me.txtPresentPin.Name = "txtPresentPin"
        Me.txtPresentPin.Size = New System.Drawing.Size(172, 20)
        Me.txtPresentPin.TabIndex = 11
        '
        'txtPermanentAdd1
        '
        Me.txtPermanentAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentAdd1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentAdd1.Location = New System.Drawing.Point(229, 214)
        Me.txtPermanentAdd1.Name = "txtPermanentAdd1"
        Me.txtPermanentAdd1.Size = New System.Drawing.Size(188, 20)
        Me.txtPermanentAdd1.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(226, 189)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(129, 15)
        Me.Label26.TabIndex = 202
        Me.Label26.Text = "8) Permanent Address"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 266)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 15)
        Me.Label27.TabIndex = 209
        Me.Label27.Text = "PIN"
        '
        'txtInsuranceNo
        '
        Me.txtInsuranceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInsuranceNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsuranceNo.Location = New System.Drawing.Point(194, 11)
        Me.txtInsuranceNo.Name = "txtInsuranceNo"
        Me.txtInsuranceNo.Size = New System.Drawing.Size(223, 20)
        Me.txtInsuranceNo.TabIndex = 0
        '
        'txtPresentAdd2
        '
        Me.txtPresentAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPresentAdd2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentAdd2.Location = New System.Drawing.Point(53, 240)
        Me.txtPresentAdd2.Name = "txtPresentAdd2"
        Me.txtPresentAdd2.Size = New System.Drawing.Size(172, 20)
        Me.txtPresentAdd2.TabIndex = 10
        '
        'txtPresentAdd1
        '
        Me.txtPresentAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPresentAdd1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresentAdd1.Location = New System.Drawing.Point(53, 214)
        Me.txtPresentAdd1.Name = "txtPresentAdd1"
        Me.txtPresentAdd1.Size = New System.Drawing.Size(172, 20)
        Me.txtPresentAdd1.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(189, 15)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "4) Date of Birth  (Day Month Year)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 189)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(110, 15)
        Me.Label25.TabIndex = 201
        Me.Label25.Text = "7) Present Address"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "2) Name in block letters"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 15)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "3) Father's/Husband's  Name"
        '
        'chkWidower
        '
        Me.chkWidower.AutoSize = True
        Me.chkWidower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkWidower.Location = New System.Drawing.Point(315, 135)
        Me.chkWidower.Name = "chkWidower"
        Me.chkWidower.Size = New System.Drawing.Size(33, 18)
        Me.chkWidower.TabIndex = 6
        Me.chkWidower.Text = "W"
        Me.chkWidower.UseVisualStyleBackColor = True
        '
        'chkUnmarried
        '
        Me.chkUnmarried.AutoSize = True
        Me.chkUnmarried.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUnmarried.Location = New System.Drawing.Point(258, 135)
        Me.chkUnmarried.Name = "chkUnmarried"
        Me.chkUnmarried.Size = New System.Drawing.Size(30, 18)
        Me.chkUnmarried.TabIndex = 5
        Me.chkUnmarried.Text = "U"
        Me.chkUnmarried.UseVisualStyleBackColor = True
        '
        'chkMarried
        '
        Me.chkMarried.AutoSize = True
        Me.chkMarried.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMarried.Location = New System.Drawing.Point(194, 135)
        Me.chkMarried.Name = "chkMarried"
        Me.chkMarried.Size = New System.Drawing.Size(31, 18)
        Me.chkMarried.TabIndex = 4
        Me.chkMarried.Text = "M"
        Me.chkMarried.UseVisualStyleBackColor = True
        '
        'chkFemale
        '
        Me.chkFemale.AutoSize = True
        Me.chkFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFemale.Location = New System.Drawing.Point(258, 165)
        Me.chkFemale.Name = "chkFemale"
        Me.chkFemale.Size = New System.Drawing.Size(29, 18)
        Me.chkFemale.TabIndex = 8
        Me.chkFemale.Text = "F"
        Me.chkFemale.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 135)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 15)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "5) Marital  Status"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 162)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 15)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "6) Sex"
        '
        'chkMale
        '
        Me.chkMale.AutoSize = True
        Me.chkMale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMale.Location = New System.Drawing.Point(194, 164)
        Me.chkMale.Name = "chkMale"
        Me.chkMale.Size = New System.Drawing.Size(31, 18)
        Me.chkMale.TabIndex = 7
        Me.chkMale.Text = "M"
        Me.chkMale.UseVisualStyleBackColor = True
        '
        'txtIDCardEmployerAdd2
        '
        Me.txtIDCardEmployerAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardEmployerAdd2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardEmployerAdd2.Location = New System.Drawing.Point(174, 1152)
        Me.txtIDCardEmployerAdd2.Name = "txtIDCardEmployerAdd2"
        Me.txtIDCardEmployerAdd2.Size = New System.Drawing.Size(236, 20)
        Me.txtIDCardEmployerAdd2.TabIndex = 9
        '
        'txtIDCardEmployerAdd
        '
        Me.txtIDCardEmployerAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardEmployerAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardEmployerAdd.Location = New System.Drawing.Point(174, 1129)
        Me.txtIDCardEmployerAdd.Name = "txtIDCardEmployerAdd"
        Me.txtIDCardEmployerAdd.Size = New System.Drawing.Size(235, 20)
        Me.txtIDCardEmployerAdd.TabIndex = 8
        '
        'sprNomineeDetails
        '
        Me.sprNomineeDetails.About = "3.0.2004.2005"
        Me.sprNomineeDetails.AccessibleDescription = "sprNomineeDetails, Sheet1, Row 0, Column 0, "
        Me.sprNomineeDetails.BackColor = System.Drawing.Color.AliceBlue
        Me.sprNomineeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprNomineeDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprNomineeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNomineeDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprNomineeDetails.Location = New System.Drawing.Point(6, 495)
        Me.sprNomineeDetails.Name = "sprNomineeDetails"
        Me.sprNomineeDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprNomineeDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprNomineeDetails_Sheet1})
        Me.sprNomineeDetails.Size = New System.Drawing.Size(669, 164)
        Me.sprNomineeDetails.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprNomineeDetails.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(139, 26)
        '
        'PrintSheetToolStripMenuItem
        '
        Me.PrintSheetToolStripMenuItem.Name = "PrintSheetToolStripMenuItem"
        Me.PrintSheetToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.PrintSheetToolStripMenuItem.Text = "Print Sheet"
        '
        'sprNomineeDetails_Sheet1
        '
        Me.sprNomineeDetails_Sheet1.Reset()
        Me.sprNomineeDetails_Sheet1.SheetName = "Sheet1"
        Me.sprNomineeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprNomineeDetails_Sheet1.ColumnCount = 3
        Me.sprNomineeDetails_Sheet1.RowCount = 7
        Me.sprNomineeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprNomineeDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Relationship"
        Me.sprNomineeDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Address"
        Me.sprNomineeDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprNomineeDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNomineeDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        Me.sprNomineeDetails_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprNomineeDetails_Sheet1.Columns.Get(0).Width = 195.0!
        Me.sprNomineeDetails_Sheet1.Columns.Get(1).Label = "Relationship"
        Me.sprNomineeDetails_Sheet1.Columns.Get(1).Width = 178.0!
        Me.sprNomineeDetails_Sheet1.Columns.Get(2).Label = "Address"
        Me.sprNomineeDetails_Sheet1.Columns.Get(2).Width = 243.0!
        Me.sprNomineeDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        CType(Me.sprNomineeDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprNomineeDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprNomineeDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprNomineeDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprNomineeDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprNomineeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPrevPin)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.mskApptDate)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.txtPrevEmployerAdd1)
        Me.GroupBox2.Controls.Add(Me.txtPrevEmployerName)
        Me.GroupBox2.Controls.Add(Me.txtPrevEmployerCode)
        Me.GroupBox2.Controls.Add(Me.txtPrevInsNo)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.txtEmployerAdd2)
        Me.GroupBox2.Controls.Add(Me.txtEmployerAdd1)
        Me.GroupBox2.Controls.Add(Me.txtEmployerName)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtEmployerCode)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Location = New System.Drawing.Point(429, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 414)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        '
        'txtPrevPin
        '
        Me.txtPrevPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevPin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevPin.Location = New System.Drawing.Point(191, 311)
        Me.txtPrevPin.MaxLength = 6
        Me.txtPrevPin.Name = "txtPrevPin"
        Me.txtPrevPin.Size = New System.Drawing.Size(203, 20)
        Me.txtPrevPin.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(23, 311)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 15)
        Me.Label50.TabIndex = 226
        Me.Label50.Text = "PIN"
        '
        'mskApptDate
        '
        Me.mskApptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskApptDate.Location = New System.Drawing.Point(188, 43)
        Me.mskApptDate.Mask = "00/00/0000"
        Me.mskApptDate.Name = "mskApptDate"
        Me.mskApptDate.Size = New System.Drawing.Size(100, 20)
        Me.mskApptDate.TabIndex = 1
        Me.mskApptDate.ValidatingType = GetType(Date)
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(191, 351)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(203, 20)
        Me.txtEmail.TabIndex = 10
        '
        'txtPrevEmployerAdd1
        '
        Me.txtPrevEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevEmployerAdd1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevEmployerAdd1.Location = New System.Drawing.Point(191, 289)
        Me.txtPrevEmployerAdd1.Name = "txtPrevEmployerAdd1"
        Me.txtPrevEmployerAdd1.Size = New System.Drawing.Size(203, 20)
        Me.txtPrevEmployerAdd1.TabIndex = 8
        '
        'txtPrevEmployerName
        '
        Me.txtPrevEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevEmployerName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevEmployerName.Location = New System.Drawing.Point(191, 267)
        Me.txtPrevEmployerName.Name = "txtPrevEmployerName"
        Me.txtPrevEmployerName.Size = New System.Drawing.Size(203, 20)
        Me.txtPrevEmployerName.TabIndex = 7
        '
        'txtPrevEmployerCode
        '
        Me.txtPrevEmployerCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevEmployerCode.Location = New System.Drawing.Point(191, 233)
        Me.txtPrevEmployerCode.Name = "txtPrevEmployerCode"
        Me.txtPrevEmployerCode.Size = New System.Drawing.Size(203, 20)
        Me.txtPrevEmployerCode.TabIndex = 6
        '
        'txtPrevInsNo
        '
        Me.txtPrevInsNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevInsNo.Location = New System.Drawing.Point(191, 202)
        Me.txtPrevInsNo.Name = "txtPrevInsNo"
        Me.txtPrevInsNo.Size = New System.Drawing.Size(203, 20)
        Me.txtPrevInsNo.TabIndex = 5
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(23, 356)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 15)
        Me.Label39.TabIndex = 219
        Me.Label39.Text = "E-mail address"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(23, 265)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(149, 47)
        Me.Label38.TabIndex = 218
        Me.Label38.Text = "(c) Name and Address of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     the Employer"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(23, 233)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(140, 15)
        Me.Label37.TabIndex = 217
        Me.Label37.Text = "(b) Employer's Code No."
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(23, 202)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(116, 15)
        Me.Label36.TabIndex = 216
        Me.Label36.Text = "(a) Previous Ins. No."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(0, 174)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(407, 15)
        Me.Label35.TabIndex = 215
        Me.Label35.Text = "12) In case of any previous employment please fill up the details as under."
        '
        'txtEmployerAdd2
        '
        Me.txtEmployerAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd2.Location = New System.Drawing.Point(26, 144)
        Me.txtEmployerAdd2.Name = "txtEmployerAdd2"
        Me.txtEmployerAdd2.Size = New System.Drawing.Size(368, 20)
        Me.txtEmployerAdd2.TabIndex = 4
        '
        'txtEmployerAdd1
        '
        Me.txtEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd1.Location = New System.Drawing.Point(26, 121)
        Me.txtEmployerAdd1.Name = "txtEmployerAdd1"
        Me.txtEmployerAdd1.Size = New System.Drawing.Size(368, 20)
        Me.txtEmployerAdd1.TabIndex = 3
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(26, 99)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(368, 20)
        Me.txtEmployerName.TabIndex = 2
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(0, 77)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(221, 15)
        Me.Label34.TabIndex = 211
        Me.Label34.Text = "11) Name and Address of the Employer"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(0, 45)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(142, 15)
        Me.Label32.TabIndex = 209
        Me.Label32.Text = "10) Date of Appointment "
        '
        'txtEmployerCode
        '
        Me.txtEmployerCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerCode.Location = New System.Drawing.Point(188, 14)
        Me.txtEmployerCode.Name = "txtEmployerCode"
        Me.txtEmployerCode.Size = New System.Drawing.Size(179, 20)
        Me.txtEmployerCode.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(0, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(136, 15)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "9) Employer's Code No."
        '
        'sprFamilyParticulars
        '
        Me.sprFamilyParticulars.About = "3.0.2004.2005"
        Me.sprFamilyParticulars.AccessibleDescription = "sprFamilyParticulars, Sheet1, Row 0, Column 0, "
        Me.sprFamilyParticulars.BackColor = System.Drawing.Color.AliceBlue
        Me.sprFamilyParticulars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprFamilyParticulars.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprFamilyParticulars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFamilyParticulars.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprFamilyParticulars.Location = New System.Drawing.Point(5, 719)
        Me.sprFamilyParticulars.Name = "sprFamilyParticulars"
        Me.sprFamilyParticulars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFamilyParticulars.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFamilyParticulars_Sheet1})
        Me.sprFamilyParticulars.Size = New System.Drawing.Size(820, 229)
        Me.sprFamilyParticulars.TabIndex = 1
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFamilyParticulars.TextTipAppearance = TipAppearance2
        '
        'sprFamilyParticulars_Sheet1
        '
        Me.sprFamilyParticulars_Sheet1.Reset()
        Me.sprFamilyParticulars_Sheet1.SheetName = "Sheet1"
        Me.sprFamilyParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFamilyParticulars_Sheet1.ColumnCount = 7
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.RowCount = 2
        Me.sprFamilyParticulars_Sheet1.RowCount = 8
        Me.sprFamilyParticulars_Sheet1.Cells.Get(0, 3).Value = False
        Me.sprFamilyParticulars_Sheet1.Cells.Get(0, 4).Value = False
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Birth as on date of filling form"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Relationship with the employee"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 2
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Whether Residing with him/her"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 2
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "If no state place of residence"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Yes"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "No"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Town"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "State"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprFamilyParticulars_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprFamilyParticulars_Sheet1.Columns.Get(0).Width = 195.0!
        Me.sprFamilyParticulars_Sheet1.Columns.Get(1).Width = 148.0!
        Me.sprFamilyParticulars_Sheet1.Columns.Get(2).Width = 118.0!
        CheckBoxCellType5.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprFamilyParticulars_Sheet1.Columns.Get(3).CellType = CheckBoxCellType5
        Me.sprFamilyParticulars_Sheet1.Columns.Get(3).Label = "Yes"
        CheckBoxCellType6.Picture.True = CType(resources.GetObject("resource.True1"), System.Drawing.Image)
        Me.sprFamilyParticulars_Sheet1.Columns.Get(4).CellType = CheckBoxCellType6
        Me.sprFamilyParticulars_Sheet1.Columns.Get(4).Label = "No"
        Me.sprFamilyParticulars_Sheet1.Columns.Get(5).Label = "Town"
        Me.sprFamilyParticulars_Sheet1.Columns.Get(5).Width = 96.0!
        Me.sprFamilyParticulars_Sheet1.Columns.Get(6).Label = "State"
        Me.sprFamilyParticulars_Sheet1.Columns.Get(6).Width = 90.0!
        Me.sprFamilyParticulars_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        CType(Me.sprFamilyParticulars_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprFamilyParticulars_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprFamilyParticulars_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprFamilyParticulars_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprFamilyParticulars_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprFamilyParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(6, 697)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(225, 14)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "(D) Family Particulars of Insured person"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(8, 1206)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(45, 15)
        Me.Label44.TabIndex = 216
        Me.Label44.Text = "Validity"
        '
        'mskIDCardApptDate
        '
        Me.mskIDCardApptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskIDCardApptDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskIDCardApptDate.Location = New System.Drawing.Point(174, 1027)
        Me.mskIDCardApptDate.Mask = "00/00/0000"
        Me.mskIDCardApptDate.Name = "mskIDCardApptDate"
        Me.mskIDCardApptDate.Size = New System.Drawing.Size(100, 20)
        Me.mskIDCardApptDate.TabIndex = 4
        Me.mskIDCardApptDate.ValidatingType = GetType(Date)
        '
        'txtIDCardEmployersCode
        '
        Me.txtIDCardEmployersCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardEmployersCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardEmployersCode.Location = New System.Drawing.Point(174, 1107)
        Me.txtIDCardEmployersCode.Name = "txtIDCardEmployersCode"
        Me.txtIDCardEmployersCode.Size = New System.Drawing.Size(236, 20)
        Me.txtIDCardEmployersCode.TabIndex = 7
        '
        'txtIDCardBrOffice
        '
        Me.txtIDCardBrOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardBrOffice.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardBrOffice.Location = New System.Drawing.Point(174, 1054)
        Me.txtIDCardBrOffice.Name = "txtIDCardBrOffice"
        Me.txtIDCardBrOffice.Size = New System.Drawing.Size(233, 20)
        Me.txtIDCardBrOffice.TabIndex = 5
        '
        'txtIDCardInsNo
        '
        Me.txtIDCardInsNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardInsNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardInsNo.Location = New System.Drawing.Point(174, 1002)
        Me.txtIDCardInsNo.Name = "txtIDCardInsNo"
        Me.txtIDCardInsNo.Size = New System.Drawing.Size(233, 20)
        Me.txtIDCardInsNo.TabIndex = 3
        '
        'mskDated
        '
        Me.mskDated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDated.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDated.Location = New System.Drawing.Point(174, 1174)
        Me.mskDated.Mask = "00/00/0000"
        Me.mskDated.Name = "mskDated"
        Me.mskDated.Size = New System.Drawing.Size(100, 20)
        Me.mskDated.TabIndex = 10
        Me.mskDated.ValidatingType = GetType(Date)
        '
        'txtIDCardName
        '
        Me.txtIDCardName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDCardName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCardName.Location = New System.Drawing.Point(174, 976)
        Me.txtIDCardName.Name = "txtIDCardName"
        Me.txtIDCardName.Size = New System.Drawing.Size(233, 20)
        Me.txtIDCardName.TabIndex = 2
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(8, 1104)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(125, 30)
        Me.Label43.TabIndex = 210
        Me.Label43.Text = "Employer's Code No. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Address"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(8, 1075)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 15)
        Me.Label40.TabIndex = 208
        Me.Label40.Text = "Dispensary"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(8, 1052)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 15)
        Me.Label41.TabIndex = 209
        Me.Label41.Text = "Branch Office"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 1026)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 15)
        Me.Label12.TabIndex = 207
        Me.Label12.Text = "Date of appointment"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 1001)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 206
        Me.Label3.Text = "Ins. No."
        '
        'frmForm1ESIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmForm1ESIC"
        Me.Text = "DECLARATION FORM"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprNomineeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprNomineeDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.sprFamilyParticulars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFamilyParticulars_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
