Partial Class frmNominationForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType3 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNominationForm))
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType4 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType5 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboMarritalStatus = New System.Windows.Forms.ComboBox()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.cboEmpName = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtEsttAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEstTAddr1 = New System.Windows.Forms.TextBox()
        Me.txtFactoryName = New System.Windows.Forms.TextBox()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.txtVerificationPlace = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtVerificationEmployerName = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.mskEPSDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.sprMonthlyPensionNominee = New FarPoint.Win.Spread.FpSpread()
        Me.mnuSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprMonthlyPensionNominee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.sprEPSFamilyMember = New FarPoint.Win.Spread.FpSpread()
        Me.sprEPSFamilyMember_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.sprEPFNominee = New FarPoint.Win.Spread.FpSpread()
        Me.sprEPFNominee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtJoiningDate = New System.Windows.Forms.TextBox()
        Me.txtTAddr2 = New System.Windows.Forms.TextBox()
        Me.txtTAddr1 = New System.Windows.Forms.TextBox()
        Me.txtPAddr2 = New System.Windows.Forms.TextBox()
        Me.txtPAddr1 = New System.Windows.Forms.TextBox()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprMonthlyPensionNominee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuSpread.SuspendLayout()
        CType(Me.sprMonthlyPensionNominee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEPSFamilyMember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEPSFamilyMember_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprEPFNominee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEPFNominee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.cboMarritalStatus)
        Me.Panel1.Controls.Add(Me.cboSex)
        Me.Panel1.Controls.Add(Me.cboEmpName)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtJoiningDate)
        Me.Panel1.Controls.Add(Me.txtTAddr2)
        Me.Panel1.Controls.Add(Me.txtTAddr1)
        Me.Panel1.Controls.Add(Me.txtPAddr2)
        Me.Panel1.Controls.Add(Me.txtPAddr1)
        Me.Panel1.Controls.Add(Me.txtAccountNo)
        Me.Panel1.Controls.Add(Me.txtDOB)
        Me.Panel1.Controls.Add(Me.txtFatherName)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 689)
        Me.Panel1.TabIndex = 0
        '
        'cboMarritalStatus
        '
        Me.cboMarritalStatus.FormattingEnabled = True
        Me.cboMarritalStatus.Items.AddRange(New Object() {"Married", "Unmarried"})
        Me.cboMarritalStatus.Location = New System.Drawing.Point(181, 128)
        Me.cboMarritalStatus.Name = "cboMarritalStatus"
        Me.cboMarritalStatus.Size = New System.Drawing.Size(95, 21)
        Me.cboMarritalStatus.TabIndex = 30
        '
        'cboSex
        '
        Me.cboSex.FormattingEnabled = True
        Me.cboSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboSex.Location = New System.Drawing.Point(181, 107)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(95, 21)
        Me.cboSex.TabIndex = 29
        '
        'cboEmpName
        '
        Me.cboEmpName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpName.FormattingEnabled = True
        Me.cboEmpName.Location = New System.Drawing.Point(181, 42)
        Me.cboEmpName.Name = "cboEmpName"
        Me.cboEmpName.Size = New System.Drawing.Size(456, 21)
        Me.cboEmpName.TabIndex = 28
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mskVerificationDate)
        Me.GroupBox3.Controls.Add(Me.txtEsttAddr2)
        Me.GroupBox3.Controls.Add(Me.txtEstTAddr1)
        Me.GroupBox3.Controls.Add(Me.txtFactoryName)
        Me.GroupBox3.Controls.Add(Me.txtEmployerDesignation)
        Me.GroupBox3.Controls.Add(Me.txtVerificationPlace)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.txtVerificationEmployerName)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 1146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(662, 287)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Certificate By Employer"
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerificationDate.Location = New System.Drawing.Point(73, 227)
        Me.mskVerificationDate.Mask = "##/##/####"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(117, 20)
        Me.mskVerificationDate.TabIndex = 33
        '
        'txtEsttAddr2
        '
        Me.txtEsttAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr2.Location = New System.Drawing.Point(420, 252)
        Me.txtEsttAddr2.Name = "txtEsttAddr2"
        Me.txtEsttAddr2.Size = New System.Drawing.Size(231, 20)
        Me.txtEsttAddr2.TabIndex = 32
        '
        'txtEstTAddr1
        '
        Me.txtEstTAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstTAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstTAddr1.Location = New System.Drawing.Point(420, 231)
        Me.txtEstTAddr1.Name = "txtEstTAddr1"
        Me.txtEstTAddr1.Size = New System.Drawing.Size(231, 20)
        Me.txtEstTAddr1.TabIndex = 31
        '
        'txtFactoryName
        '
        Me.txtFactoryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactoryName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactoryName.Location = New System.Drawing.Point(420, 210)
        Me.txtFactoryName.Name = "txtFactoryName"
        Me.txtFactoryName.Size = New System.Drawing.Size(231, 20)
        Me.txtFactoryName.TabIndex = 30
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(420, 188)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(231, 20)
        Me.txtEmployerDesignation.TabIndex = 29
        '
        'txtVerificationPlace
        '
        Me.txtVerificationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationPlace.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationPlace.Location = New System.Drawing.Point(73, 188)
        Me.txtVerificationPlace.Name = "txtVerificationPlace"
        Me.txtVerificationPlace.Size = New System.Drawing.Size(117, 20)
        Me.txtVerificationPlace.TabIndex = 28
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(254, 210)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(150, 45)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "Name and Address of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Factory/Establishment/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rubber Stamp thereof"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(254, 188)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(73, 15)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "Designation"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(252, 142)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(404, 15)
        Me.Label35.TabIndex = 25
        Me.Label35.Text = "Signature of the employer or other authorised Officer of the establishment"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(5, 228)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 15)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Dated the"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(6, 188)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 15)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "Place"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(417, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(240, 15)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "employed in my establishment after he/she" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtVerificationEmployerName
        '
        Me.txtVerificationEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationEmployerName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationEmployerName.Location = New System.Drawing.Point(98, 40)
        Me.txtVerificationEmployerName.Name = "txtVerificationEmployerName"
        Me.txtVerificationEmployerName.Size = New System.Drawing.Size(313, 20)
        Me.txtVerificationEmployerName.TabIndex = 21
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(10, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 15)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Shri./Smt./Kum."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(10, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(530, 15)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "has read the entries / entries have been read over to him/her by me and got confir" & _
    "med by him/het"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(10, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(560, 15)
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "Certified that the above declaration and nomination has been signed / thumb impre" & _
    "ssed before me by "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.mskEPSDate)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.sprMonthlyPensionNominee)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.sprEPSFamilyMember)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 579)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(662, 566)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Part - B (EPS)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(363, 518)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(269, 15)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Signature or thumb impression of the subscriber"
        '
        'mskEPSDate
        '
        Me.mskEPSDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskEPSDate.Location = New System.Drawing.Point(85, 513)
        Me.mskEPSDate.Mask = "##/##/####"
        Me.mskEPSDate.Name = "mskEPSDate"
        Me.mskEPSDate.Size = New System.Drawing.Size(117, 20)
        Me.mskEPSDate.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(17, 514)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 15)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Date"
        '
        'sprMonthlyPensionNominee
        '
        Me.sprMonthlyPensionNominee.About = "3.0.2004.2005"
        Me.sprMonthlyPensionNominee.AccessibleDescription = "sprMonthlyPensionNominee, Sheet1, Row 0, Column 0, "
        Me.sprMonthlyPensionNominee.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMonthlyPensionNominee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMonthlyPensionNominee.ContextMenuStrip = Me.mnuSpread
        Me.sprMonthlyPensionNominee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyPensionNominee.Location = New System.Drawing.Point(9, 310)
        Me.sprMonthlyPensionNominee.Name = "sprMonthlyPensionNominee"
        Me.sprMonthlyPensionNominee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMonthlyPensionNominee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMonthlyPensionNominee_Sheet1})
        Me.sprMonthlyPensionNominee.Size = New System.Drawing.Size(623, 169)
        Me.sprMonthlyPensionNominee.TabIndex = 18
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMonthlyPensionNominee.TextTipAppearance = TipAppearance2
        '
        'mnuSpread
        '
        Me.mnuSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertRow, Me.mnuDeleteRows, Me.mnuPrintSheet})
        Me.mnuSpread.Name = "mnuSpread"
        Me.mnuSpread.Size = New System.Drawing.Size(181, 70)
        '
        'mnuInsertRow
        '
        Me.mnuInsertRow.Name = "mnuInsertRow"
        Me.mnuInsertRow.Size = New System.Drawing.Size(180, 22)
        Me.mnuInsertRow.Text = "Insert Row(s)"
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Size = New System.Drawing.Size(180, 22)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(180, 22)
        Me.mnuPrintSheet.Text = "Print/Preview Sheet"
        '
        'sprMonthlyPensionNominee_Sheet1
        '
        Me.sprMonthlyPensionNominee_Sheet1.Reset()
        Me.sprMonthlyPensionNominee_Sheet1.SheetName = "Sheet1"
        Me.sprMonthlyPensionNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMonthlyPensionNominee_Sheet1.ColumnCount = 3
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.RowCount = 2
        Me.sprMonthlyPensionNominee_Sheet1.RowCount = 5
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name & Address of the nominee"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Birth"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Relationship with member"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "1"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "2"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "3"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMonthlyPensionNominee_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(0).Label = "1"
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(0).Width = 316.0!
        MaskCellType3.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType3.Mask = "##/##/####"
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(1).CellType = MaskCellType3
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(1).Label = "2"
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(1).Width = 107.0!
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(2).Label = "3"
        Me.sprMonthlyPensionNominee_Sheet1.Columns.Get(2).Width = 147.0!
        Me.sprMonthlyPensionNominee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMonthlyPensionNominee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMonthlyPensionNominee_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprMonthlyPensionNominee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMonthlyPensionNominee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMonthlyPensionNominee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMonthlyPensionNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(4, 548)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(218, 15)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "**Strike out whichever is not applicable"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(0, 277)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(668, 30)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(7, 236)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(648, 30)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'sprEPSFamilyMember
        '
        Me.sprEPSFamilyMember.About = "3.0.2004.2005"
        Me.sprEPSFamilyMember.AccessibleDescription = "sprEPSFamilyMember, Sheet1, Row 0, Column 0, "
        Me.sprEPSFamilyMember.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEPSFamilyMember.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEPSFamilyMember.ContextMenuStrip = Me.mnuSpread
        Me.sprEPSFamilyMember.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPSFamilyMember.Location = New System.Drawing.Point(7, 49)
        Me.sprEPSFamilyMember.Name = "sprEPSFamilyMember"
        Me.sprEPSFamilyMember.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEPSFamilyMember.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEPSFamilyMember_Sheet1})
        Me.sprEPSFamilyMember.Size = New System.Drawing.Size(650, 169)
        Me.sprEPSFamilyMember.TabIndex = 14
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEPSFamilyMember.TextTipAppearance = TipAppearance3
        '
        'sprEPSFamilyMember_Sheet1
        '
        Me.sprEPSFamilyMember_Sheet1.Reset()
        Me.sprEPSFamilyMember_Sheet1.SheetName = "Sheet1"
        Me.sprEPSFamilyMember_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEPSFamilyMember_Sheet1.ColumnCount = 4
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.RowCount = 2
        Me.sprEPSFamilyMember_Sheet1.RowCount = 5
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name & Address of the family member"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date of Birth"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Relationship with member"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Name"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Address"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "4"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "5"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEPSFamilyMember_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(0).Width = 218.0!
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(1).Label = "Address"
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(1).Width = 188.0!
        MaskCellType4.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType4.Mask = "##/##/####"
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(2).CellType = MaskCellType4
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(2).Label = "4"
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(2).Width = 107.0!
        NumberCellType2.MinimumValue = 0.0R
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(3).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(3).Label = "5"
        Me.sprEPSFamilyMember_Sheet1.Columns.Get(3).Width = 147.0!
        Me.sprEPSFamilyMember_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEPSFamilyMember_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPSFamilyMember_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEPSFamilyMember_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEPSFamilyMember_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPSFamilyMember_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEPSFamilyMember_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(10, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(652, 30)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "I hereby furnish below particulars of the members of my family who would be eligi" & _
    "ble to receive widow/children Pension" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the event of my death"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.sprEPFNominee)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 343)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Part - A (EPF)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(382, 317)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(269, 15)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Signature or thumb impression of the subscriber"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(4, 317)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(213, 15)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "*Strike out whichever is not applicable"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 276)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(341, 15)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "2. *Certified that my  father/mother is/are dependent upon me."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(644, 30)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'sprEPFNominee
        '
        Me.sprEPFNominee.About = "3.0.2004.2005"
        Me.sprEPFNominee.AccessibleDescription = "sprEPFNominee, Sheet1, Row 0, Column 0, "
        Me.sprEPFNominee.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEPFNominee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEPFNominee.ContextMenuStrip = Me.mnuSpread
        Me.sprEPFNominee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee.Location = New System.Drawing.Point(7, 64)
        Me.sprEPFNominee.Name = "sprEPFNominee"
        Me.sprEPFNominee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEPFNominee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEPFNominee_Sheet1})
        Me.sprEPFNominee.Size = New System.Drawing.Size(650, 169)
        Me.sprEPFNominee.TabIndex = 14
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEPFNominee.TextTipAppearance = TipAppearance4
        '
        'sprEPFNominee_Sheet1
        '
        Me.sprEPFNominee_Sheet1.Reset()
        Me.sprEPFNominee_Sheet1.SheetName = "Sheet1"
        Me.sprEPFNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEPFNominee_Sheet1.ColumnCount = 6
        Me.sprEPFNominee_Sheet1.ColumnHeader.RowCount = 2
        Me.sprEPFNominee_Sheet1.RowCount = 5
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name of nominess"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nominees' relationship with the member"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Birth"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total amt. or share of accumulations in Provident Fund to be paid to each nomin" & _
    "ee"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "If the Nominee is a minor , name relationship and address of the guardian who ma" & _
    "y receive the amount during the minority of the nominees"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "1"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "2"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "3"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "4"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "5"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "6"
        Me.sprEPFNominee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPFNominee_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEPFNominee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEPFNominee_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprEPFNominee_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.sprEPFNominee_Sheet1.Columns.Get(0).Label = "1"
        Me.sprEPFNominee_Sheet1.Columns.Get(0).Width = 167.0!
        Me.sprEPFNominee_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.sprEPFNominee_Sheet1.Columns.Get(1).Label = "2"
        Me.sprEPFNominee_Sheet1.Columns.Get(1).Width = 155.0!
        Me.sprEPFNominee_Sheet1.Columns.Get(2).CellType = TextCellType7
        Me.sprEPFNominee_Sheet1.Columns.Get(2).Label = "3"
        Me.sprEPFNominee_Sheet1.Columns.Get(2).Width = 113.0!
        MaskCellType5.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType5.Mask = "##/##/####"
        Me.sprEPFNominee_Sheet1.Columns.Get(3).CellType = MaskCellType5
        Me.sprEPFNominee_Sheet1.Columns.Get(3).Label = "4"
        Me.sprEPFNominee_Sheet1.Columns.Get(3).Width = 97.0!
        NumberCellType3.MinimumValue = 0.0R
        Me.sprEPFNominee_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprEPFNominee_Sheet1.Columns.Get(4).Label = "5"
        Me.sprEPFNominee_Sheet1.Columns.Get(4).Width = 134.0!
        Me.sprEPFNominee_Sheet1.Columns.Get(5).CellType = TextCellType8
        Me.sprEPFNominee_Sheet1.Columns.Get(5).Label = "6"
        Me.sprEPFNominee_Sheet1.Columns.Get(5).Width = 195.0!
        Me.sprEPFNominee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEPFNominee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPFNominee_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEPFNominee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEPFNominee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEPFNominee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEPFNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(17, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(602, 45)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'txtJoiningDate
        '
        Me.txtJoiningDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJoiningDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJoiningDate.Location = New System.Drawing.Point(181, 212)
        Me.txtJoiningDate.Name = "txtJoiningDate"
        Me.txtJoiningDate.Size = New System.Drawing.Size(145, 20)
        Me.txtJoiningDate.TabIndex = 23
        '
        'txtTAddr2
        '
        Me.txtTAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAddr2.Location = New System.Drawing.Point(327, 191)
        Me.txtTAddr2.Name = "txtTAddr2"
        Me.txtTAddr2.Size = New System.Drawing.Size(145, 20)
        Me.txtTAddr2.TabIndex = 22
        '
        'txtTAddr1
        '
        Me.txtTAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAddr1.Location = New System.Drawing.Point(181, 191)
        Me.txtTAddr1.Name = "txtTAddr1"
        Me.txtTAddr1.Size = New System.Drawing.Size(145, 20)
        Me.txtTAddr1.TabIndex = 21
        '
        'txtPAddr2
        '
        Me.txtPAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAddr2.Location = New System.Drawing.Point(327, 170)
        Me.txtPAddr2.Name = "txtPAddr2"
        Me.txtPAddr2.Size = New System.Drawing.Size(145, 20)
        Me.txtPAddr2.TabIndex = 20
        '
        'txtPAddr1
        '
        Me.txtPAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAddr1.Location = New System.Drawing.Point(181, 170)
        Me.txtPAddr1.Name = "txtPAddr1"
        Me.txtPAddr1.Size = New System.Drawing.Size(145, 20)
        Me.txtPAddr1.TabIndex = 19
        '
        'txtAccountNo
        '
        Me.txtAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNo.Location = New System.Drawing.Point(181, 149)
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(145, 20)
        Me.txtAccountNo.TabIndex = 18
        '
        'txtDOB
        '
        Me.txtDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDOB.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDOB.Location = New System.Drawing.Point(181, 86)
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Size = New System.Drawing.Size(95, 20)
        Me.txtDOB.TabIndex = 15
        '
        'txtFatherName
        '
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherName.Location = New System.Drawing.Point(181, 65)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(456, 20)
        Me.txtFatherName.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 212)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "8 . Date of Joining"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(109, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Temporary"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(107, 170)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Permanent"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "7 . Address"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "6 . Account No."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "5 . Marital Status"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "4 . Sex"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "3 . Date of Birth"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "2 . Father's / Husband's Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "1 . Name (In Block Letter)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(779, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "(Paragraph 33 and 61 (1) of the Employees Provident  Fund Scheme , 1952 and parag" & _
    "raph 18 of the Employee's Pension Scheme ,1995)"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 52)
        Me.Panel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(169, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(678, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Declaration and Nomination Form under the Employee' Provident Fund and Employee'" & _
    "s Pension Scheme"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(233, 23)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(75, 23)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(154, 23)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(7, 23)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(312, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmNominationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNominationForm"
        Me.Text = "Nomination Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.sprMonthlyPensionNominee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuSpread.ResumeLayout(False)
        CType(Me.sprMonthlyPensionNominee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEPSFamilyMember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEPSFamilyMember_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprEPFNominee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEPFNominee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents sprEPSFamilyMember As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents sprEPFNominee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
