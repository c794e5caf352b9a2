Partial Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeInfoUpdate))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboFilterby = New System.Windows.Forms.ComboBox()
        Me.btnClosee = New System.Windows.Forms.Button()
        Me.btnSaveEmpDet = New System.Windows.Forms.Button()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sprEmployeeInfo = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployeeInfo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlBankdet = New System.Windows.Forms.Panel()
        Me.txtEmailMonths = New System.Windows.Forms.TextBox()
        Me.txtPaymentMadeOn = New System.Windows.Forms.TextBox()
        Me.btnSaveBankDet = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDoNotEmailPayslip = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprBankdetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprBankdetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkByCash = New System.Windows.Forms.CheckBox()
        Me.chkBycheque = New System.Windows.Forms.CheckBox()
        Me.chkEtransfer = New System.Windows.Forms.CheckBox()
        Me.chkOnHold = New System.Windows.Forms.CheckBox()
        Me.pnlPFVPF = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPFVPFclose = New System.Windows.Forms.Button()
        Me.btnSavePFVPFDet = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAlwaysClaculatePFOnBasicOnly = New System.Windows.Forms.CheckBox()
        Me.chkFixPFTo15000 = New System.Windows.Forms.CheckBox()
        Me.txtPFMaxAmount = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.mskVPFDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtVPFAmount = New System.Windows.Forms.TextBox()
        Me.txtVPFRate = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskPFRegistrationDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskPFSettlementDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmployeePFAccountNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEmpVPFApplicable = New System.Windows.Forms.CheckBox()
        Me.chkEmpPFApplicable = New System.Windows.Forms.CheckBox()
        Me.pnlESIC = New System.Windows.Forms.Panel()
        Me.btnSaveESIC = New System.Windows.Forms.Button()
        Me.btnCloseESIC = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.mskESICDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.txtESICRegNo = New System.Windows.Forms.TextBox()
        Me.lblEsic = New System.Windows.Forms.Label()
        Me.chkESICApplicable = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEmployeeInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployeeInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBankdet.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprBankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBankdetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPFVPF.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlESIC.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1371, 123)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.cboFilterby)
        Me.Panel2.Controls.Add(Me.btnClosee)
        Me.Panel2.Controls.Add(Me.btnSaveEmpDet)
        Me.Panel2.Controls.Add(Me.mskDateTo)
        Me.Panel2.Controls.Add(Me.lblTo)
        Me.Panel2.Controls.Add(Me.mskDateFrom)
        Me.Panel2.Controls.Add(Me.lblFrom)
        Me.Panel2.Controls.Add(Me.cboWorkingAT)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.cboDepartment)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cboFinancialYear)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.cboClass)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cboMonth)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1371, 119)
        Me.Panel2.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(283, 86)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 18)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Filter By"
        '
        'cboFilterby
        '
        Me.cboFilterby.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFilterby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterby.DropDownWidth = 150
        Me.cboFilterby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFilterby.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFilterby.FormattingEnabled = True
        Me.cboFilterby.Items.AddRange(New Object() {"ALL", "Left Employees"})
        Me.cboFilterby.Location = New System.Drawing.Point(392, 82)
        Me.cboFilterby.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFilterby.Name = "cboFilterby"
        Me.cboFilterby.Size = New System.Drawing.Size(148, 25)
        Me.cboFilterby.TabIndex = 5
        '
        'btnClosee
        '
        Me.btnClosee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClosee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosee.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClosee.Location = New System.Drawing.Point(1215, 53)
        Me.btnClosee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClosee.Name = "btnClosee"
        Me.btnClosee.Size = New System.Drawing.Size(119, 27)
        Me.btnClosee.TabIndex = 162
        Me.btnClosee.Text = "&Close"
        Me.btnClosee.UseVisualStyleBackColor = True
        '
        'btnSaveEmpDet
        '
        Me.btnSaveEmpDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveEmpDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveEmpDet.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveEmpDet.Location = New System.Drawing.Point(1056, 53)
        Me.btnSaveEmpDet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveEmpDet.Name = "btnSaveEmpDet"
        Me.btnSaveEmpDet.Size = New System.Drawing.Size(151, 27)
        Me.btnSaveEmpDet.TabIndex = 161
        Me.btnSaveEmpDet.Text = "&Save Details"
        Me.btnSaveEmpDet.UseVisualStyleBackColor = True
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(1116, 91)
        Me.mskDateTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(113, 23)
        Me.mskDateTo.TabIndex = 8
        Me.mskDateTo.Visible = False
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(1075, 95)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 18)
        Me.lblTo.TabIndex = 157
        Me.lblTo.Text = "To"
        Me.lblTo.Visible = False
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(945, 91)
        Me.mskDateFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(113, 23)
        Me.mskDateFrom.TabIndex = 7
        Me.mskDateFrom.Visible = False
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(883, 95)
        Me.lblFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(44, 18)
        Me.lblFrom.TabIndex = 156
        Me.lblFrom.Text = "From"
        Me.lblFrom.Visible = False
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(116, 85)
        Me.cboWorkingAT.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(151, 25)
        Me.cboWorkingAT.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(5, 87)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 18)
        Me.Label23.TabIndex = 153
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
        Me.cboDepartment.Location = New System.Drawing.Point(116, 53)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(151, 25)
        Me.cboDepartment.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(4, 54)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 18)
        Me.Label20.TabIndex = 151
        Me.Label20.Text = "Department"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(881, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 18)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = "F.Y."
        Me.Label2.Visible = False
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(951, 36)
        Me.cboFinancialYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(96, 25)
        Me.cboFinancialYear.TabIndex = 145
        Me.cboFinancialYear.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(281, 54)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 18)
        Me.Label9.TabIndex = 150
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
        Me.cboClass.Location = New System.Drawing.Point(392, 49)
        Me.cboClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(148, 25)
        Me.cboClass.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(880, 66)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 18)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Month"
        Me.Label1.Visible = False
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(951, 65)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(96, 25)
        Me.cboMonth.TabIndex = 0
        Me.cboMonth.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 18)
        Me.Label5.TabIndex = 149
        Me.Label5.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(116, 21)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(151, 25)
        Me.cboBranch.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label3.Location = New System.Drawing.Point(500, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(362, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Employee Information Updation Sheet"
        '
        'sprEmployeeInfo
        '
        Me.sprEmployeeInfo.About = "3.0.2004.2005"
        Me.sprEmployeeInfo.AccessibleDescription = "sprEmployeeInfo, Sheet1, Row 0, Column 0, "
        Me.sprEmployeeInfo.BackColor = System.Drawing.SystemColors.Control
        Me.sprEmployeeInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmployeeInfo.EditModeReplace = True
        Me.sprEmployeeInfo.Location = New System.Drawing.Point(1, 119)
        Me.sprEmployeeInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEmployeeInfo.Name = "sprEmployeeInfo"
        Me.sprEmployeeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployeeInfo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeInfo_Sheet1})
        Me.sprEmployeeInfo.Size = New System.Drawing.Size(1366, 801)
        Me.sprEmployeeInfo.TabIndex = 6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeInfo.TextTipAppearance = TipAppearance1
        Me.sprEmployeeInfo.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprEmployeeInfo_Sheet1
        '
        Me.sprEmployeeInfo_Sheet1.Reset()
        Me.sprEmployeeInfo_Sheet1.SheetName = "Sheet1"
        Me.sprEmployeeInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployeeInfo_Sheet1.ColumnCount = 57
        Me.sprEmployeeInfo_Sheet1.RowCount = 50
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2011, 2, 4, 17, 39, 57, 0)
        DateTimeCellType1.MinimumDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        DateTimeCellType1.TimeDefault = New Date(2011, 2, 4, 17, 39, 57, 0)
        Me.sprEmployeeInfo_Sheet1.Cells.Get(0, 15).CellType = DateTimeCellType1
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deductor Id"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Id"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "AssesseeNo"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Department"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Designation"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Class/Grade"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Working At"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "First Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Middle Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Last Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Father / Husband"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "DOB"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Sex"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Joining Date"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Retirement Age"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Leaving Date"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Employment Type"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Group"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Res. Status"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Address1"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Address2"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Address3"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "City"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "District"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "State"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "PIN "
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Email"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Phone"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Cell No."
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "PAN / e-Return ID"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "e-Return P/w"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Attendance P/w"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Rotation Pattern"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "From Date"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "P.F. w.e.f."
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Payment Type"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Marital Status"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "No Of Child"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "Name on Cheque"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "Category"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Remark (if Any)"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 43).Value = "UAN"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 44).Value = "Bank Details"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 45).Value = "PF Details"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 46).Value = "ESIC Details"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 47).Value = "Payment Mode"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "Payment Made On"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "Prevent From Email"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 50).Value = "Prevent Email For"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 51).Value = "Rotation ID"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 52).Value = "Shift Code"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 53).Value = "Current Shift"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 54).Value = "Attendance Bonus"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 55).Value = "LWF"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 56).Value = "Is Eligible For ABRY"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Rows.Get(0).Height = 49.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).Label = "Employee ID"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).Width = 88.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).Label = "Deductor Id"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).Width = 68.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).Label = "Employee Id"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).Width = 68.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).Label = "AssesseeNo"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).Width = 82.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).Label = "Branch"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).Width = 96.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).Label = "Department"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).Width = 85.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).Label = "Designation"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).Width = 83.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(7).Label = "Class/Grade"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(7).Width = 102.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(8).Label = "Working At"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(8).Width = 70.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(9).Label = "First Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(9).Locked = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(9).Width = 100.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(10).Label = "Middle Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(10).Width = 111.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(11).Label = "Last Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(11).Width = 131.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(12).Label = "Father / Husband"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(12).Width = 102.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2011, 2, 4, 17, 40, 22, 0)
        DateTimeCellType2.MinimumDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        DateTimeCellType2.TimeDefault = New Date(2011, 2, 4, 17, 40, 22, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).CellType = DateTimeCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).Label = "DOB"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).Width = 68.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Male", "Female"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(14).CellType = ComboBoxCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(14).Label = "Sex"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(14).Width = 73.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2011, 2, 4, 17, 40, 52, 0)
        DateTimeCellType3.MinimumDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        DateTimeCellType3.TimeDefault = New Date(2011, 2, 4, 17, 40, 52, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).CellType = DateTimeCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).Label = "Joining Date"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).Width = 67.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(16).Label = "Retirement Age"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(17).CellType = TextCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(17).Label = "Leaving Date"
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"On Payroll", "On Contract", "On Dailywages"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).CellType = ComboBoxCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).Label = "Employment Type"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).Width = 94.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(19).Label = "Group"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(19).Width = 100.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(21).Label = "Address1"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(21).Width = 103.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(22).Label = "Address2"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(22).Width = 104.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(23).Label = "Address3"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(23).Width = 133.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(24).Label = "City"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(24).Width = 93.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(25).Label = "District"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(25).Width = 100.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(26).CellType = ComboBoxCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(26).Label = "State"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(26).Width = 137.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(27).Label = "PIN "
        Me.sprEmployeeInfo_Sheet1.Columns.Get(27).Width = 73.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(28).Label = "Email"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(28).Width = 192.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(29).Label = "Phone"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(29).Width = 88.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(30).Label = "Cell No."
        Me.sprEmployeeInfo_Sheet1.Columns.Get(30).Width = 87.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(31).Label = "PAN / e-Return ID"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(31).Width = 82.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(33).Label = "Attendance P/w"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(33).Width = 71.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(34).Label = "Rotation Pattern"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(34).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(34).Width = 154.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2011, 2, 4, 17, 41, 53, 0)
        DateTimeCellType4.MinimumDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        DateTimeCellType4.TimeDefault = New Date(2011, 2, 4, 17, 41, 53, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(35).CellType = DateTimeCellType4
        Me.sprEmployeeInfo_Sheet1.Columns.Get(35).Label = "From Date"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(35).Visible = False
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2011, 2, 4, 17, 42, 29, 0)
        DateTimeCellType5.MinimumDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        DateTimeCellType5.TimeDefault = New Date(2011, 2, 4, 17, 42, 29, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(36).CellType = DateTimeCellType5
        Me.sprEmployeeInfo_Sheet1.Columns.Get(36).Label = "P.F. w.e.f."
        Me.sprEmployeeInfo_Sheet1.Columns.Get(36).Visible = False
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"Monthly", "Weekly"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(37).CellType = ComboBoxCellType4
        Me.sprEmployeeInfo_Sheet1.Columns.Get(37).Label = "Payment Type"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(37).Width = 64.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"Married", "Unmarried"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(38).CellType = ComboBoxCellType5
        Me.sprEmployeeInfo_Sheet1.Columns.Get(38).Label = "Marital Status"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(38).Width = 95.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(39).Label = "No Of Child"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(39).Width = 51.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(40).Label = "Name on Cheque"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(40).Width = 187.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(41).Label = "Category"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(41).Width = 89.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(42).Label = "Remark (if Any)"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(42).Width = 180.0!
        TextCellType2.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        Me.sprEmployeeInfo_Sheet1.Columns.Get(43).CellType = TextCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(43).Label = "UAN"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(43).Width = 91.0!
        ButtonCellType1.ButtonColor = System.Drawing.Color.WhiteSmoke
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Bank Details"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(44).CellType = ButtonCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(44).Label = "Bank Details"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(44).Width = 72.0!
        ButtonCellType2.ButtonColor = System.Drawing.Color.WhiteSmoke
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "PF"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(45).CellType = ButtonCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(45).Label = "PF Details"
        ButtonCellType3.ButtonColor = System.Drawing.Color.WhiteSmoke
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "ESIC "
        Me.sprEmployeeInfo_Sheet1.Columns.Get(46).CellType = ButtonCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(46).Label = "ESIC Details"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(47).CellType = TextCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(47).Label = "Payment Mode"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(47).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(48).CellType = TextCellType4
        Me.sprEmployeeInfo_Sheet1.Columns.Get(48).Label = "Payment Made On"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(48).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(49).CellType = TextCellType5
        Me.sprEmployeeInfo_Sheet1.Columns.Get(49).Label = "Prevent From Email"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(49).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(50).CellType = TextCellType6
        Me.sprEmployeeInfo_Sheet1.Columns.Get(50).Label = "Prevent Email For"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(50).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(51).Label = "Rotation ID"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(51).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(52).Label = "Shift Code"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(52).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(52).Width = 66.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(53).Label = "Current Shift"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(53).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(54).CellType = CheckBoxCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(54).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmployeeInfo_Sheet1.Columns.Get(54).Label = "Attendance Bonus"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(54).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(54).Width = 84.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(55).CellType = CheckBoxCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmployeeInfo_Sheet1.Columns.Get(55).Label = "LWF"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(55).Visible = False
        Me.sprEmployeeInfo_Sheet1.Columns.Get(56).AllowAutoFilter = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"Yes", "No"}
        Me.sprEmployeeInfo_Sheet1.Columns.Get(56).CellType = ComboBoxCellType6
        Me.sprEmployeeInfo_Sheet1.Columns.Get(56).Label = "Is Eligible For ABRY"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(56).Width = 95.0!
        Me.sprEmployeeInfo_Sheet1.FrozenColumnCount = 11
        Me.sprEmployeeInfo_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.sprEmployeeInfo_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEmployeeInfo_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.sprEmployeeInfo_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeInfo_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployeeInfo_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeInfo_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployeeInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprEmployeeInfo.SetViewportLeftColumn(0, 0, 11)
        Me.sprEmployeeInfo.SetActiveViewport(0, 0, -1)
        '
        'pnlBankdet
        '
        Me.pnlBankdet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlBankdet.Controls.Add(Me.txtEmailMonths)
        Me.pnlBankdet.Controls.Add(Me.txtPaymentMadeOn)
        Me.pnlBankdet.Controls.Add(Me.btnSaveBankDet)
        Me.pnlBankdet.Controls.Add(Me.btnclose)
        Me.pnlBankdet.Controls.Add(Me.Label4)
        Me.pnlBankdet.Controls.Add(Me.chkDoNotEmailPayslip)
        Me.pnlBankdet.Controls.Add(Me.GroupBox1)
        Me.pnlBankdet.Location = New System.Drawing.Point(285, 257)
        Me.pnlBankdet.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBankdet.Name = "pnlBankdet"
        Me.pnlBankdet.Size = New System.Drawing.Size(729, 370)
        Me.pnlBankdet.TabIndex = 2
        Me.pnlBankdet.Visible = False
        '
        'txtEmailMonths
        '
        Me.txtEmailMonths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailMonths.Location = New System.Drawing.Point(493, 297)
        Me.txtEmailMonths.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmailMonths.Name = "txtEmailMonths"
        Me.txtEmailMonths.Size = New System.Drawing.Size(35, 22)
        Me.txtEmailMonths.TabIndex = 6
        '
        'txtPaymentMadeOn
        '
        Me.txtPaymentMadeOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentMadeOn.Location = New System.Drawing.Point(132, 297)
        Me.txtPaymentMadeOn.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPaymentMadeOn.Name = "txtPaymentMadeOn"
        Me.txtPaymentMadeOn.Size = New System.Drawing.Size(35, 22)
        Me.txtPaymentMadeOn.TabIndex = 5
        '
        'btnSaveBankDet
        '
        Me.btnSaveBankDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveBankDet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveBankDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveBankDet.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveBankDet.Location = New System.Drawing.Point(252, 327)
        Me.btnSaveBankDet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveBankDet.Name = "btnSaveBankDet"
        Me.btnSaveBankDet.Size = New System.Drawing.Size(111, 27)
        Me.btnSaveBankDet.TabIndex = 7
        Me.btnSaveBankDet.Text = "&Save"
        Me.btnSaveBankDet.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnclose.Location = New System.Drawing.Point(369, 327)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(104, 27)
        Me.btnclose.TabIndex = 8
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label4.Location = New System.Drawing.Point(9, 300)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(259, 17)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Payment Made On          of every month"
        '
        'chkDoNotEmailPayslip
        '
        Me.chkDoNotEmailPayslip.AutoSize = True
        Me.chkDoNotEmailPayslip.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotEmailPayslip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotEmailPayslip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotEmailPayslip.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkDoNotEmailPayslip.Location = New System.Drawing.Point(308, 298)
        Me.chkDoNotEmailPayslip.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotEmailPayslip.Name = "chkDoNotEmailPayslip"
        Me.chkDoNotEmailPayslip.Size = New System.Drawing.Size(413, 21)
        Me.chkDoNotEmailPayslip.TabIndex = 6
        Me.chkDoNotEmailPayslip.Text = "Do not e-Mail Pay Slip till             Months from the joining date"
        Me.chkDoNotEmailPayslip.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.sprBankdetails)
        Me.GroupBox1.Controls.Add(Me.chkByCash)
        Me.GroupBox1.Controls.Add(Me.chkBycheque)
        Me.GroupBox1.Controls.Add(Me.chkEtransfer)
        Me.GroupBox1.Controls.Add(Me.chkOnHold)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(719, 294)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bank Details"
        '
        'sprBankdetails
        '
        Me.sprBankdetails.About = "3.0.2004.2005"
        Me.sprBankdetails.AccessibleDescription = "sprBankdetails, Sheet1, Row 0, Column 0, "
        Me.sprBankdetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprBankdetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprBankdetails.Location = New System.Drawing.Point(7, 50)
        Me.sprBankdetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprBankdetails.Name = "sprBankdetails"
        Me.sprBankdetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprBankdetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBankdetails_Sheet1})
        Me.sprBankdetails.Size = New System.Drawing.Size(707, 240)
        Me.sprBankdetails.TabIndex = 4
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBankdetails.TextTipAppearance = TipAppearance2
        '
        'sprBankdetails_Sheet1
        '
        Me.sprBankdetails_Sheet1.Reset()
        Me.sprBankdetails_Sheet1.SheetName = "Sheet1"
        Me.sprBankdetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBankdetails_Sheet1.ColumnCount = 10
        Me.sprBankdetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprBankdetails_Sheet1.RowCount = 20
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 10
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Bank Details"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Name Of Bank"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Branch Name"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Account Type"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Account No."
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "In which Bank you want to Transfer Salary"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "BSR Code( 7 Digit)"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "MICR Code(9 Digit)"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "ECS"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "IFCS"
        Me.sprBankdetails_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "IFSC Code(11 Character)"
        Me.sprBankdetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBankdetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprBankdetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 30.0!
        Me.sprBankdetails_Sheet1.Columns.Get(0).Label = "Name Of Bank"
        Me.sprBankdetails_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprBankdetails_Sheet1.Columns.Get(1).Label = "Branch Name"
        Me.sprBankdetails_Sheet1.Columns.Get(1).Width = 106.0!
        Me.sprBankdetails_Sheet1.Columns.Get(2).Label = "Account Type"
        Me.sprBankdetails_Sheet1.Columns.Get(2).Width = 91.0!
        Me.sprBankdetails_Sheet1.Columns.Get(3).CellType = TextCellType7
        Me.sprBankdetails_Sheet1.Columns.Get(3).Label = "Account No."
        Me.sprBankdetails_Sheet1.Columns.Get(3).Width = 95.0!
        Me.sprBankdetails_Sheet1.Columns.Get(4).CellType = CheckBoxCellType3
        Me.sprBankdetails_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBankdetails_Sheet1.Columns.Get(4).Label = "In which Bank you want to Transfer Salary"
        Me.sprBankdetails_Sheet1.Columns.Get(4).Width = 124.0!
        Me.sprBankdetails_Sheet1.Columns.Get(5).Label = "BSR Code( 7 Digit)"
        Me.sprBankdetails_Sheet1.Columns.Get(5).Width = 116.0!
        Me.sprBankdetails_Sheet1.Columns.Get(6).Label = "MICR Code(9 Digit)"
        Me.sprBankdetails_Sheet1.Columns.Get(6).Width = 103.0!
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"Y", "N"}
        Me.sprBankdetails_Sheet1.Columns.Get(7).CellType = ComboBoxCellType7
        Me.sprBankdetails_Sheet1.Columns.Get(7).Label = "ECS"
        Me.sprBankdetails_Sheet1.Columns.Get(8).Label = "IFCS"
        Me.sprBankdetails_Sheet1.Columns.Get(8).Visible = False
        Me.sprBankdetails_Sheet1.Columns.Get(9).Label = "IFSC Code(11 Character)"
        Me.sprBankdetails_Sheet1.Columns.Get(9).Width = 105.0!
        Me.sprBankdetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.sprBankdetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprBankdetails_Sheet1.RowHeader.Columns.Get(0).Width = 38.0!
        Me.sprBankdetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBankdetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprBankdetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBankdetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprBankdetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'chkByCash
        '
        Me.chkByCash.AutoSize = True
        Me.chkByCash.BackColor = System.Drawing.Color.Transparent
        Me.chkByCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkByCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkByCash.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkByCash.Location = New System.Drawing.Point(301, 23)
        Me.chkByCash.Margin = New System.Windows.Forms.Padding(4)
        Me.chkByCash.Name = "chkByCash"
        Me.chkByCash.Size = New System.Drawing.Size(78, 21)
        Me.chkByCash.TabIndex = 0
        Me.chkByCash.Text = "By Cash"
        Me.chkByCash.UseVisualStyleBackColor = False
        '
        'chkBycheque
        '
        Me.chkBycheque.AutoSize = True
        Me.chkBycheque.BackColor = System.Drawing.Color.Transparent
        Me.chkBycheque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBycheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBycheque.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkBycheque.Location = New System.Drawing.Point(392, 23)
        Me.chkBycheque.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBycheque.Name = "chkBycheque"
        Me.chkBycheque.Size = New System.Drawing.Size(95, 21)
        Me.chkBycheque.TabIndex = 1
        Me.chkBycheque.Text = "By Cheque"
        Me.chkBycheque.UseVisualStyleBackColor = False
        '
        'chkEtransfer
        '
        Me.chkEtransfer.AutoSize = True
        Me.chkEtransfer.BackColor = System.Drawing.Color.Transparent
        Me.chkEtransfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEtransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEtransfer.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkEtransfer.Location = New System.Drawing.Point(500, 23)
        Me.chkEtransfer.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEtransfer.Name = "chkEtransfer"
        Me.chkEtransfer.Size = New System.Drawing.Size(94, 21)
        Me.chkEtransfer.TabIndex = 2
        Me.chkEtransfer.Text = "E-Transfer"
        Me.chkEtransfer.UseVisualStyleBackColor = False
        '
        'chkOnHold
        '
        Me.chkOnHold.AutoSize = True
        Me.chkOnHold.BackColor = System.Drawing.Color.Transparent
        Me.chkOnHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOnHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnHold.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkOnHold.Location = New System.Drawing.Point(604, 23)
        Me.chkOnHold.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOnHold.Name = "chkOnHold"
        Me.chkOnHold.Size = New System.Drawing.Size(78, 21)
        Me.chkOnHold.TabIndex = 3
        Me.chkOnHold.Text = "On Hold"
        Me.chkOnHold.UseVisualStyleBackColor = False
        '
        'pnlPFVPF
        '
        Me.pnlPFVPF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlPFVPF.Controls.Add(Me.GroupBox3)
        Me.pnlPFVPF.Controls.Add(Me.GroupBox2)
        Me.pnlPFVPF.Location = New System.Drawing.Point(416, 204)
        Me.pnlPFVPF.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPFVPF.Name = "pnlPFVPF"
        Me.pnlPFVPF.Size = New System.Drawing.Size(523, 406)
        Me.pnlPFVPF.TabIndex = 3
        Me.pnlPFVPF.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnPFVPFclose)
        Me.GroupBox3.Controls.Add(Me.btnSavePFVPFDet)
        Me.GroupBox3.Location = New System.Drawing.Point(437, 2)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(80, 399)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnPFVPFclose
        '
        Me.btnPFVPFclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPFVPFclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPFVPFclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPFVPFclose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPFVPFclose.Location = New System.Drawing.Point(5, 138)
        Me.btnPFVPFclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPFVPFclose.Name = "btnPFVPFclose"
        Me.btnPFVPFclose.Size = New System.Drawing.Size(68, 27)
        Me.btnPFVPFclose.TabIndex = 10
        Me.btnPFVPFclose.Text = "&Close"
        Me.btnPFVPFclose.UseVisualStyleBackColor = True
        '
        'btnSavePFVPFDet
        '
        Me.btnSavePFVPFDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSavePFVPFDet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavePFVPFDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePFVPFDet.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSavePFVPFDet.Location = New System.Drawing.Point(5, 102)
        Me.btnSavePFVPFDet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSavePFVPFDet.Name = "btnSavePFVPFDet"
        Me.btnSavePFVPFDet.Size = New System.Drawing.Size(68, 27)
        Me.btnSavePFVPFDet.TabIndex = 9
        Me.btnSavePFVPFDet.Text = "&Save"
        Me.btnSavePFVPFDet.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.chkAlwaysClaculatePFOnBasicOnly)
        Me.GroupBox2.Controls.Add(Me.chkFixPFTo15000)
        Me.GroupBox2.Controls.Add(Me.txtPFMaxAmount)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.mskVPFDate)
        Me.GroupBox2.Controls.Add(Me.txtVPFAmount)
        Me.GroupBox2.Controls.Add(Me.txtVPFRate)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.mskPFRegistrationDate)
        Me.GroupBox2.Controls.Add(Me.mskPFSettlementDate)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtEmployeePFAccountNo)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.chkEmpVPFApplicable)
        Me.GroupBox2.Controls.Add(Me.chkEmpPFApplicable)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 2)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(431, 400)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PF/VPF Details"
        '
        'chkAlwaysClaculatePFOnBasicOnly
        '
        Me.chkAlwaysClaculatePFOnBasicOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAlwaysClaculatePFOnBasicOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysClaculatePFOnBasicOnly.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkAlwaysClaculatePFOnBasicOnly.Location = New System.Drawing.Point(8, 206)
        Me.chkAlwaysClaculatePFOnBasicOnly.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAlwaysClaculatePFOnBasicOnly.Name = "chkAlwaysClaculatePFOnBasicOnly"
        Me.chkAlwaysClaculatePFOnBasicOnly.Size = New System.Drawing.Size(417, 37)
        Me.chkAlwaysClaculatePFOnBasicOnly.TabIndex = 187
        Me.chkAlwaysClaculatePFOnBasicOnly.Text = "Calculate PF on Basic Salary Only (irrespective of Compute PF on Allowance Checked" &
    " in Salary Structure)"
        Me.chkAlwaysClaculatePFOnBasicOnly.UseVisualStyleBackColor = True
        '
        'chkFixPFTo15000
        '
        Me.chkFixPFTo15000.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFixPFTo15000.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFixPFTo15000.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkFixPFTo15000.Location = New System.Drawing.Point(8, 175)
        Me.chkFixPFTo15000.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFixPFTo15000.Name = "chkFixPFTo15000"
        Me.chkFixPFTo15000.Size = New System.Drawing.Size(427, 21)
        Me.chkFixPFTo15000.TabIndex = 186
        Me.chkFixPFTo15000.Text = "Fix PF on Rs. 15000 (w.e.f. 01/09/2014 max. ceiling limit)"
        Me.chkFixPFTo15000.UseVisualStyleBackColor = True
        '
        'txtPFMaxAmount
        '
        Me.txtPFMaxAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFMaxAmount.Location = New System.Drawing.Point(199, 142)
        Me.txtPFMaxAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPFMaxAmount.Name = "txtPFMaxAmount"
        Me.txtPFMaxAmount.Size = New System.Drawing.Size(114, 22)
        Me.txtPFMaxAmount.TabIndex = 4
        Me.txtPFMaxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label14.Location = New System.Drawing.Point(17, 144)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(171, 17)
        Me.Label14.TabIndex = 185
        Me.Label14.Text = "* Basic+ All. on Reg. Time"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label13.Location = New System.Drawing.Point(316, 288)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 17)
        Me.Label13.TabIndex = 184
        Me.Label13.Text = "%"
        '
        'mskVPFDate
        '
        Me.mskVPFDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVPFDate.Location = New System.Drawing.Point(199, 348)
        Me.mskVPFDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskVPFDate.Mask = "00/00/0000"
        Me.mskVPFDate.Name = "mskVPFDate"
        Me.mskVPFDate.Size = New System.Drawing.Size(114, 22)
        Me.mskVPFDate.TabIndex = 8
        Me.mskVPFDate.ValidatingType = GetType(Date)
        '
        'txtVPFAmount
        '
        Me.txtVPFAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVPFAmount.Location = New System.Drawing.Point(199, 316)
        Me.txtVPFAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVPFAmount.Name = "txtVPFAmount"
        Me.txtVPFAmount.Size = New System.Drawing.Size(114, 22)
        Me.txtVPFAmount.TabIndex = 7
        Me.txtVPFAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVPFRate
        '
        Me.txtVPFRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVPFRate.Location = New System.Drawing.Point(199, 284)
        Me.txtVPFRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVPFRate.Name = "txtVPFRate"
        Me.txtVPFRate.Size = New System.Drawing.Size(114, 22)
        Me.txtVPFRate.TabIndex = 6
        Me.txtVPFRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label12.Location = New System.Drawing.Point(31, 350)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 17)
        Me.Label12.TabIndex = 180
        Me.Label12.Text = "VPF Date"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label11.Location = New System.Drawing.Point(31, 321)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 17)
        Me.Label11.TabIndex = 179
        Me.Label11.Text = "VPF Amount"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label10.Location = New System.Drawing.Point(31, 293)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 17)
        Me.Label10.TabIndex = 178
        Me.Label10.Text = "VPF Rate "
        '
        'mskPFRegistrationDate
        '
        Me.mskPFRegistrationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPFRegistrationDate.Location = New System.Drawing.Point(199, 78)
        Me.mskPFRegistrationDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPFRegistrationDate.Mask = "00/00/0000"
        Me.mskPFRegistrationDate.Name = "mskPFRegistrationDate"
        Me.mskPFRegistrationDate.Size = New System.Drawing.Size(114, 22)
        Me.mskPFRegistrationDate.TabIndex = 2
        '
        'mskPFSettlementDate
        '
        Me.mskPFSettlementDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPFSettlementDate.Location = New System.Drawing.Point(199, 110)
        Me.mskPFSettlementDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPFSettlementDate.Mask = "00/00/0000"
        Me.mskPFSettlementDate.Name = "mskPFSettlementDate"
        Me.mskPFSettlementDate.Size = New System.Drawing.Size(114, 22)
        Me.mskPFSettlementDate.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label8.Location = New System.Drawing.Point(27, 78)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 17)
        Me.Label8.TabIndex = 175
        Me.Label8.Text = "Registration Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label7.Location = New System.Drawing.Point(27, 108)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 17)
        Me.Label7.TabIndex = 174
        Me.Label7.Text = "Settlement Date"
        '
        'txtEmployeePFAccountNo
        '
        Me.txtEmployeePFAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeePFAccountNo.Location = New System.Drawing.Point(199, 46)
        Me.txtEmployeePFAccountNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeePFAccountNo.Name = "txtEmployeePFAccountNo"
        Me.txtEmployeePFAccountNo.Size = New System.Drawing.Size(114, 22)
        Me.txtEmployeePFAccountNo.TabIndex = 1
        Me.txtEmployeePFAccountNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label6.Location = New System.Drawing.Point(27, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 17)
        Me.Label6.TabIndex = 172
        Me.Label6.Text = "PF Account No"
        '
        'chkEmpVPFApplicable
        '
        Me.chkEmpVPFApplicable.AutoSize = True
        Me.chkEmpVPFApplicable.BackColor = System.Drawing.Color.Transparent
        Me.chkEmpVPFApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmpVPFApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpVPFApplicable.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkEmpVPFApplicable.Location = New System.Drawing.Point(7, 265)
        Me.chkEmpVPFApplicable.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmpVPFApplicable.Name = "chkEmpVPFApplicable"
        Me.chkEmpVPFApplicable.Size = New System.Drawing.Size(121, 21)
        Me.chkEmpVPFApplicable.TabIndex = 5
        Me.chkEmpVPFApplicable.Text = "VPF Applicable"
        Me.chkEmpVPFApplicable.UseVisualStyleBackColor = False
        '
        'chkEmpPFApplicable
        '
        Me.chkEmpPFApplicable.AutoSize = True
        Me.chkEmpPFApplicable.BackColor = System.Drawing.Color.Transparent
        Me.chkEmpPFApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmpPFApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpPFApplicable.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkEmpPFApplicable.Location = New System.Drawing.Point(8, 21)
        Me.chkEmpPFApplicable.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmpPFApplicable.Name = "chkEmpPFApplicable"
        Me.chkEmpPFApplicable.Size = New System.Drawing.Size(112, 21)
        Me.chkEmpPFApplicable.TabIndex = 0
        Me.chkEmpPFApplicable.Text = "PF Applicable"
        Me.chkEmpPFApplicable.UseVisualStyleBackColor = False
        '
        'pnlESIC
        '
        Me.pnlESIC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlESIC.Controls.Add(Me.btnSaveESIC)
        Me.pnlESIC.Controls.Add(Me.btnCloseESIC)
        Me.pnlESIC.Controls.Add(Me.GroupBox4)
        Me.pnlESIC.Location = New System.Drawing.Point(473, 364)
        Me.pnlESIC.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlESIC.Name = "pnlESIC"
        Me.pnlESIC.Size = New System.Drawing.Size(352, 169)
        Me.pnlESIC.TabIndex = 4
        Me.pnlESIC.Visible = False
        '
        'btnSaveESIC
        '
        Me.btnSaveESIC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveESIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveESIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveESIC.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveESIC.Location = New System.Drawing.Point(60, 130)
        Me.btnSaveESIC.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveESIC.Name = "btnSaveESIC"
        Me.btnSaveESIC.Size = New System.Drawing.Size(111, 27)
        Me.btnSaveESIC.TabIndex = 164
        Me.btnSaveESIC.Text = "&Save"
        Me.btnSaveESIC.UseVisualStyleBackColor = True
        '
        'btnCloseESIC
        '
        Me.btnCloseESIC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseESIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseESIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseESIC.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseESIC.Location = New System.Drawing.Point(177, 130)
        Me.btnCloseESIC.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseESIC.Name = "btnCloseESIC"
        Me.btnCloseESIC.Size = New System.Drawing.Size(104, 27)
        Me.btnCloseESIC.TabIndex = 165
        Me.btnCloseESIC.Text = "&Close"
        Me.btnCloseESIC.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox4.Controls.Add(Me.mskESICDate)
        Me.GroupBox4.Controls.Add(Me.Label151)
        Me.GroupBox4.Controls.Add(Me.txtESICRegNo)
        Me.GroupBox4.Controls.Add(Me.lblEsic)
        Me.GroupBox4.Controls.Add(Me.chkESICApplicable)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 1)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(337, 122)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ESIC Details"
        '
        'mskESICDate
        '
        Me.mskESICDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskESICDate.Location = New System.Drawing.Point(169, 81)
        Me.mskESICDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskESICDate.Mask = "00/00/0000"
        Me.mskESICDate.Name = "mskESICDate"
        Me.mskESICDate.Size = New System.Drawing.Size(118, 22)
        Me.mskESICDate.TabIndex = 115
        Me.mskESICDate.ValidatingType = GetType(Date)
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label151.Location = New System.Drawing.Point(4, 84)
        Me.Label151.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(148, 18)
        Me.Label151.TabIndex = 114
        Me.Label151.Text = "ESIC will Effect From"
        '
        'txtESICRegNo
        '
        Me.txtESICRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESICRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESICRegNo.Location = New System.Drawing.Point(169, 48)
        Me.txtESICRegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtESICRegNo.Name = "txtESICRegNo"
        Me.txtESICRegNo.Size = New System.Drawing.Size(154, 24)
        Me.txtESICRegNo.TabIndex = 113
        '
        'lblEsic
        '
        Me.lblEsic.AutoSize = True
        Me.lblEsic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEsic.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblEsic.Location = New System.Drawing.Point(4, 47)
        Me.lblEsic.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEsic.Name = "lblEsic"
        Me.lblEsic.Size = New System.Drawing.Size(125, 18)
        Me.lblEsic.TabIndex = 112
        Me.lblEsic.Text = "ESIC Registration"
        '
        'chkESICApplicable
        '
        Me.chkESICApplicable.AutoSize = True
        Me.chkESICApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkESICApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkESICApplicable.ForeColor = System.Drawing.Color.BlueViolet
        Me.chkESICApplicable.Location = New System.Drawing.Point(8, 17)
        Me.chkESICApplicable.Margin = New System.Windows.Forms.Padding(4)
        Me.chkESICApplicable.Name = "chkESICApplicable"
        Me.chkESICApplicable.Size = New System.Drawing.Size(152, 22)
        Me.chkESICApplicable.TabIndex = 110
        Me.chkESICApplicable.Text = "Applicable for ESIC"
        Me.chkESICApplicable.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(122, 52)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(121, 24)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(121, 24)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'frmEmployeeInfoUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1371, 922)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.pnlPFVPF)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlESIC)
        Me.Controls.Add(Me.pnlBankdet)
        Me.Controls.Add(Me.sprEmployeeInfo)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEmployeeInfoUpdate"
        Me.Text = "Employee Information Updation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprEmployeeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBankdet.ResumeLayout(False)
        Me.pnlBankdet.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprBankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBankdetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPFVPF.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlESIC.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
