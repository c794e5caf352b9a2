Partial Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnFillFromComputaion = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprPFAttendRegister = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExptoExlStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideRowStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HidecolumnStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPFAttendRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPFAttendRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprPFAttendRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnFillFromComputaion)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.mskDateTo)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.mskDateFrom)
        Me.Panel1.Controls.Add(Me.lblFrom)
        Me.Panel1.Controls.Add(Me.cboWorkingAT)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.cboDepartment)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cboClass)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 109)
        Me.Panel1.TabIndex = 0
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(681, 76)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(56, 25)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(286, 79)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 178
        Me.lblStatus.Text = "Status"
        Me.lblStatus.Visible = False
        '
        'btnFillFromComputaion
        '
        Me.btnFillFromComputaion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromComputaion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromComputaion.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromComputaion.Location = New System.Drawing.Point(560, 76)
        Me.btnFillFromComputaion.Name = "btnFillFromComputaion"
        Me.btnFillFromComputaion.Size = New System.Drawing.Size(115, 25)
        Me.btnFillFromComputaion.TabIndex = 10
        Me.btnFillFromComputaion.Text = "&Fill from Computation"
        Me.btnFillFromComputaion.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(502, 76)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(51, 25)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(744, 76)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 25)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PictureBox9)
        Me.GroupBox1.Controls.Add(Me.PictureBox8)
        Me.GroupBox1.Controls.Add(Me.PictureBox7)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(859, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 100)
        Me.GroupBox1.TabIndex = 174
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Attendance Codes And Color"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(92, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "UL"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(91, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "HO"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(91, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "AP"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(92, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "A"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "WH"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "PL"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "WO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "PA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "P"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(129, 68)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox9.TabIndex = 8
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Location = New System.Drawing.Point(129, 50)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox8.TabIndex = 7
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Location = New System.Drawing.Point(129, 33)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(129, 15)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(59, 84)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(59, 68)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(59, 50)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(59, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(59, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 12)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(187, 75)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(85, 20)
        Me.mskDateTo.TabIndex = 7
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(156, 78)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(21, 15)
        Me.lblTo.TabIndex = 173
        Me.lblTo.Text = "To"
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(57, 75)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(85, 20)
        Me.mskDateFrom.TabIndex = 6
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(10, 78)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 15)
        Me.lblFrom.TabIndex = 172
        Me.lblFrom.Text = "From"
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(442, 46)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(73, 21)
        Me.cboWorkingAT.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(368, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 15)
        Me.Label23.TabIndex = 171
        Me.Label23.Text = "Working At"
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(599, 46)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(81, 21)
        Me.cboDepartment.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(518, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 15)
        Me.Label20.TabIndex = 170
        Me.Label20.Text = "Department"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(9, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 165
        Me.Label4.Text = "F.Y."
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(43, 45)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(682, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 15)
        Me.Label9.TabIndex = 169
        Me.Label9.Text = "Group"
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(727, 46)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(87, 21)
        Me.cboClass.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(132, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 166
        Me.Label5.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(179, 46)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(56, 21)
        Me.cboMonth.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(238, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 168
        Me.Label6.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(290, 46)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(72, 21)
        Me.cboBranch.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(440, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 18)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "PF Attendence Register"
        '
        'sprPFAttendRegister
        '
        Me.sprPFAttendRegister.About = "3.0.2004.2005"
        Me.sprPFAttendRegister.AccessibleDescription = "sprPFAttendRegister, Sheet1, Row 0, Column 0, "
        Me.sprPFAttendRegister.BackColor = System.Drawing.SystemColors.Control
        Me.sprPFAttendRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPFAttendRegister.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPFAttendRegister.Location = New System.Drawing.Point(1, 109)
        Me.sprPFAttendRegister.Name = "sprPFAttendRegister"
        Me.sprPFAttendRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPFAttendRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPFAttendRegister_Sheet1})
        Me.sprPFAttendRegister.Size = New System.Drawing.Size(984, 648)
        Me.sprPFAttendRegister.TabIndex = 8
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPFAttendRegister.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintStripMenuItem, Me.ExptoExlStripMenuItem, Me.HideRowStripMenuItem, Me.HidecolumnStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 92)
        '
        'PrintStripMenuItem
        '
        Me.PrintStripMenuItem.Name = "PrintStripMenuItem"
        Me.PrintStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PrintStripMenuItem.Text = "Print"
        '
        'ExptoExlStripMenuItem
        '
        Me.ExptoExlStripMenuItem.Name = "ExptoExlStripMenuItem"
        Me.ExptoExlStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExptoExlStripMenuItem.Text = "Export to Excel"
        '
        'HideRowStripMenuItem
        '
        Me.HideRowStripMenuItem.Name = "HideRowStripMenuItem"
        Me.HideRowStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.HideRowStripMenuItem.Text = "Hide Row"
        '
        'HidecolumnStripMenuItem
        '
        Me.HidecolumnStripMenuItem.Name = "HidecolumnStripMenuItem"
        Me.HidecolumnStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.HidecolumnStripMenuItem.Text = "Hide Column"
        '
        'sprPFAttendRegister_Sheet1
        '
        Me.sprPFAttendRegister_Sheet1.Reset()
        Me.sprPFAttendRegister_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPFAttendRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPFAttendRegister_Sheet1.ColumnCount = 60
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.RowCount = 6
        Me.sprPFAttendRegister_Sheet1.RowCount = 100
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Factory F. No. 17, 29"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 51
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Master -Roll Cum Wages Register"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 43).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 55).ColumnSpan = 4
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 55).Value = "M.W. Form II Rule - 27 (I)"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(0, 55).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Factory Rules 122, 99"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 55).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 55).Value = "Month"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 57).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(1, 57).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 2).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "Name of Establishment"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 4).ColumnSpan = 22
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 26).ColumnSpan = 6
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 26).Value = "Name of Employer"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 32).ColumnSpan = 23
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 55).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 55).Value = "Year"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 57).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(2, 57).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 1).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 1).Value = "S.No."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 2).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 2).Value = "Full Name of Employee"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType4.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).CellType = TextCellType4
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).Value = "Age & Sex"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType5.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).CellType = TextCellType5
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).Value = "From To Working Hours"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType6.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 5).CellType = TextCellType6
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 5).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 5).Value = "Date of Entry into Service"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType7.Multiline = True
        TextCellType7.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 6).CellType = TextCellType7
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 6).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 6).Value = "Nature of Work & " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Designation"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType8.Multiline = True
        TextCellType8.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).CellType = TextCellType8
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).Value = "Interval for rest or meal. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From To  "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 8).ColumnSpan = 31
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 8).Value = "7"
        TextCellType9.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 39).CellType = TextCellType9
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 39).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 39).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 39).Value = "Total Days Worked"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType10.Multiline = True
        TextCellType10.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 40).CellType = TextCellType10
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 40).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 40).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 40).Value = "Minimum Rate of Wages " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Payable"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 40).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType11.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 41).CellType = TextCellType11
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 41).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 41).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 41).Value = "Actual Rate of Wages"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 41).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType12.Multiline = True
        TextCellType12.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 42).CellType = TextCellType12
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 42).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 42).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 42).Value = "Total Production in case of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "piece rate"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType13.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 43).CellType = TextCellType13
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 43).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 43).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 43).Value = "Total Overtime worked"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 43).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType14.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 44).CellType = TextCellType14
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 44).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 44).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 44).Value = "Normal earning"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 44).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType15.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 45).CellType = TextCellType15
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 45).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 45).RowSpan = 3
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 45).Value = "Overtime earning"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 45).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType16.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 46).CellType = TextCellType16
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 46).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 46).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 46).Value = "Gross wages payable"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 47).ColumnSpan = 6
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 47).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 47).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 47).Value = "Deductions"
        TextCellType17.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 53).CellType = TextCellType17
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 53).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 53).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 53).Value = "Total Deduction"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 53).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType18.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 54).CellType = TextCellType18
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 54).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 54).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 54).Value = "Net Wages Paid"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 54).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 55).ColumnSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 55).Value = "Leave with wgs"
        TextCellType19.Multiline = True
        TextCellType19.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 57).CellType = TextCellType19
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 57).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 57).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 57).Value = "Date of payment of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wages"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 57).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType20.Multiline = True
        TextCellType20.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 58).CellType = TextCellType20
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 58).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 58).RowSpan = 2
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 58).Value = "Signature or Thumb " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Impression"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(3, 58).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 8).ColumnSpan = 31
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 8).Value = "Hours worked on"
        TextCellType21.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 47).CellType = TextCellType21
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 47).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 47).Value = "Professional Tax"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 47).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType22.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 48).CellType = TextCellType22
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 48).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 48).Value = "Advance"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 48).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType23.Multiline = True
        TextCellType23.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 49).CellType = TextCellType23
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 49).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 49).Value = "Employees State " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Insurance"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 49).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType24.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 50).CellType = TextCellType24
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 50).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 50).Value = "Provident Fund"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 50).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType25.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 51).CellType = TextCellType25
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 51).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 51).Value = "Family Pension"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 51).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType26.Multiline = True
        TextCellType26.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 52).CellType = TextCellType26
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 52).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 52).Value = "Other Deduction " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Permissile & nature"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 52).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType27.Multiline = True
        TextCellType27.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 55).CellType = TextCellType27
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 55).Value = "Pre. Bal. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "accumulated"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 55).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType28.Multiline = True
        TextCellType28.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 56).CellType = TextCellType28
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 56).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 56).Value = "further enjoyed & or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "refused"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(4, 56).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 0).Value = "EmpID"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 8).Value = "1"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 9).Value = "2"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 10).Value = "3"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 11).Value = "4"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 12).Value = "5"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 13).Value = "6"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 14).Value = "7"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 15).Value = "8"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 16).Value = "9"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 17).Value = "10"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 18).Value = "11"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 19).Value = "12"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 20).Value = "13"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 21).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 21).Value = "14"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 22).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 22).Value = "15"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 23).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 23).Value = "16"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 24).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 24).Value = "17"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 25).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 25).Value = "18"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 26).Value = "19"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 27).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 27).Value = "20"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 28).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 28).Value = "21"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 29).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 29).Value = "22"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 30).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 30).Value = "23"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 31).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 31).Value = "24"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 32).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 32).Value = "25"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 33).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 33).Value = "26"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 34).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 34).Value = "27"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 35).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 35).Value = "28"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 36).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 36).Value = "29"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 37).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 37).Value = "30"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 38).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 38).Value = "31"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 46).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 47).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 48).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 49).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 50).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 51).Value = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 52).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 53).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 54).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 55).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 56).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 57).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 58).Value = " "
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Cells.Get(5, 59).Value = "SrNo"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprPFAttendRegister_Sheet1.ColumnHeader.Rows.Get(4).Height = 117.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(0).Label = "EmpID"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(0).Visible = False
        Me.sprPFAttendRegister_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(1).Visible = False
        Me.sprPFAttendRegister_Sheet1.Columns.Get(1).Width = 58.0!
        TextCellType29.WordWrap = True
        Me.sprPFAttendRegister_Sheet1.Columns.Get(2).CellType = TextCellType29
        Me.sprPFAttendRegister_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(2).Width = 145.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPFAttendRegister_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPFAttendRegister_Sheet1.Columns.Get(3).Width = 33.0!
        TextCellType30.WordWrap = True
        Me.sprPFAttendRegister_Sheet1.Columns.Get(4).CellType = TextCellType30
        Me.sprPFAttendRegister_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(4).Width = 53.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(5).Width = 58.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(6).Width = 128.0!
        TextCellType31.WordWrap = True
        Me.sprPFAttendRegister_Sheet1.Columns.Get(7).CellType = TextCellType31
        Me.sprPFAttendRegister_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(7).Width = 53.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(8).Label = "1"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(8).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(9).Label = "2"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(9).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(10).Label = "3"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(10).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(11).Label = "4"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(11).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(12).Label = "5"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(12).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(13).Label = "6"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(13).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(14).Label = "7"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(14).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(15).Label = "8"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(15).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(16).Label = "9"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(16).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(17).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(17).Label = "10"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(17).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(18).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(18).Label = "11"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(18).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(19).Label = "12"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(19).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(20).Label = "13"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(20).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(21).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(21).Label = "14"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(21).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(22).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(22).Label = "15"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(22).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(23).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(23).Label = "16"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(23).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(24).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(24).Label = "17"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(24).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(25).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(25).Label = "18"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(25).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(26).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(26).Label = "19"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(26).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(27).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(27).Label = "20"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(27).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(28).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(28).Label = "21"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(28).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(29).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(29).Label = "22"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(29).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(30).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(30).Label = "23"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(30).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(31).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(31).Label = "24"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(31).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(32).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(32).Label = "25"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(32).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(33).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(33).Label = "26"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(33).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(34).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(34).Label = "27"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(34).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(35).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(35).Label = "28"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(35).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(36).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(36).Label = "29"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(36).Visible = False
        Me.sprPFAttendRegister_Sheet1.Columns.Get(36).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(37).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(37).Label = "30"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(37).Visible = False
        Me.sprPFAttendRegister_Sheet1.Columns.Get(37).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(38).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(38).Label = "31"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(38).Visible = False
        Me.sprPFAttendRegister_Sheet1.Columns.Get(38).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(39).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(39).Width = 23.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(40).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(40).Width = 57.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(41).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(41).Width = 32.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(42).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(42).Width = 46.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(43).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(43).Width = 43.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(44).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(44).Width = 59.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(45).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(45).Width = 70.0!
        NumberCellType1.DecimalPlaces = 2
        Me.sprPFAttendRegister_Sheet1.Columns.Get(46).CellType = NumberCellType1
        Me.sprPFAttendRegister_Sheet1.Columns.Get(46).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(46).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(46).Width = 70.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(47).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(47).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(47).Width = 45.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(48).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(48).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(48).Width = 51.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(49).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(49).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(49).Width = 53.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(50).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(50).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(50).Width = 61.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(51).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(51).Label = "Rs. P."
        Me.sprPFAttendRegister_Sheet1.Columns.Get(51).Width = 56.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(52).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(52).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(52).Width = 70.0!
        NumberCellType2.DecimalPlaces = 2
        Me.sprPFAttendRegister_Sheet1.Columns.Get(53).CellType = NumberCellType2
        Me.sprPFAttendRegister_Sheet1.Columns.Get(53).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(53).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(53).Width = 74.0!
        NumberCellType3.DecimalPlaces = 2
        Me.sprPFAttendRegister_Sheet1.Columns.Get(54).CellType = NumberCellType3
        Me.sprPFAttendRegister_Sheet1.Columns.Get(54).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(54).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(54).Width = 74.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(55).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(55).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(55).Width = 40.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(56).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(56).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(56).Width = 59.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(57).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(57).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(57).Width = 65.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(58).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprPFAttendRegister_Sheet1.Columns.Get(58).Label = " "
        Me.sprPFAttendRegister_Sheet1.Columns.Get(58).Width = 52.0!
        Me.sprPFAttendRegister_Sheet1.Columns.Get(59).Label = "SrNo"
        Me.sprPFAttendRegister_Sheet1.Columns.Get(59).Visible = False
        Me.sprPFAttendRegister_Sheet1.FrozenColumnCount = 8
        Me.sprPFAttendRegister_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPFAttendRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPFAttendRegister_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.sprPFAttendRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPFAttendRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPFAttendRegister_Sheet1.Rows.Default.Height = 50.0!
        Me.sprPFAttendRegister_Sheet1.Rows.Get(0).Height = 47.0!
        Me.sprPFAttendRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPFAttendRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPFAttendRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprPFAttendRegister.SetViewportLeftColumn(0, 0, 8)
        Me.sprPFAttendRegister.SetActiveViewport(0, 0, -1)
        '
        'frmPFAttendRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.sprPFAttendRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPFAttendRegister"
        Me.Text = "PF Attendence Register"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPFAttendRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprPFAttendRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
