Partial Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormIIIB))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFillFromSalary = New System.Windows.Forms.Button()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.butMTR6 = New System.Windows.Forms.Button()
        Me.btnEReturn = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butSave1 = New System.Windows.Forms.Button()
        Me.butDelete1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboMonths = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtGRN = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPTRCNo = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtTaxPayerName = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtVerName = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtBalanceOrRefund = New System.Windows.Forms.TextBox()
        Me.txtAmtAlreadyPaid = New System.Windows.Forms.TextBox()
        Me.txtNetPayable = New System.Windows.Forms.TextBox()
        Me.txtExcessPaid = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtLateFee = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPenalty = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtInterestAmount = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDifferencePaid = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTotalTaxPayable = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.sprComputation = New FarPoint.Win.Spread.FpSpread()
        Me.sprComputation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboPeriodicity = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEmployerTelephone = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmployerEmail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboLocPTtaxOff = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLastReturn = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMVATTIN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboFirstReturn = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprComputation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprComputation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnFillFromSalary)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.butMTR6)
        Me.Panel1.Controls.Add(Me.btnEReturn)
        Me.Panel1.Controls.Add(Me.butClose)
        Me.Panel1.Controls.Add(Me.butSave1)
        Me.Panel1.Controls.Add(Me.butDelete1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.cboMonths)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.cboFY)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 96)
        Me.Panel1.TabIndex = 0
        '
        'btnFillFromSalary
        '
        Me.btnFillFromSalary.BackColor = System.Drawing.SystemColors.Control
        Me.btnFillFromSalary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSalary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSalary.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromSalary.ForeColor = System.Drawing.Color.Black
        Me.btnFillFromSalary.Location = New System.Drawing.Point(459, 29)
        Me.btnFillFromSalary.Name = "btnFillFromSalary"
        Me.btnFillFromSalary.Size = New System.Drawing.Size(224, 23)
        Me.btnFillFromSalary.TabIndex = 932
        Me.btnFillFromSalary.Text = "&Fill From Salary Details"
        Me.btnFillFromSalary.UseVisualStyleBackColor = False
        '
        'cboReturnType
        '
        Me.cboReturnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReturnType.DropDownWidth = 300
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.ForeColor = System.Drawing.Color.Black
        Me.cboReturnType.Items.AddRange(New Object() {"Original Return", "Revised Return U/s 6(4)(a)", "Revised Return U/s 6(4)(b)(i)", "Revised Return U/s 6(4)(b)(ii)"})
        Me.cboReturnType.Location = New System.Drawing.Point(83, 46)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(104, 21)
        Me.cboReturnType.TabIndex = 931
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(5, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 930
        Me.Label14.Text = "Return Type"
        '
        'butMTR6
        '
        Me.butMTR6.BackColor = System.Drawing.SystemColors.Control
        Me.butMTR6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butMTR6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butMTR6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butMTR6.ForeColor = System.Drawing.Color.Black
        Me.butMTR6.Location = New System.Drawing.Point(689, 5)
        Me.butMTR6.Name = "butMTR6"
        Me.butMTR6.Size = New System.Drawing.Size(141, 23)
        Me.butMTR6.TabIndex = 929
        Me.butMTR6.Text = "&MVAT-PT Challan (MTR-6)"
        Me.butMTR6.UseVisualStyleBackColor = False
        '
        'btnEReturn
        '
        Me.btnEReturn.BackColor = System.Drawing.SystemColors.Control
        Me.btnEReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEReturn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEReturn.ForeColor = System.Drawing.Color.Black
        Me.btnEReturn.Location = New System.Drawing.Point(581, 5)
        Me.btnEReturn.Name = "btnEReturn"
        Me.btnEReturn.Size = New System.Drawing.Size(102, 23)
        Me.btnEReturn.TabIndex = 928
        Me.btnEReturn.Text = "&MVAT-PT eReturn"
        Me.btnEReturn.UseVisualStyleBackColor = False
        '
        'butClose
        '
        Me.butClose.BackColor = System.Drawing.SystemColors.Control
        Me.butClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butClose.ForeColor = System.Drawing.Color.Black
        Me.butClose.Location = New System.Drawing.Point(834, 5)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(48, 23)
        Me.butClose.TabIndex = 927
        Me.butClose.Text = "&Close"
        Me.butClose.UseVisualStyleBackColor = False
        '
        'butSave1
        '
        Me.butSave1.BackColor = System.Drawing.SystemColors.Control
        Me.butSave1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSave1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butSave1.ForeColor = System.Drawing.Color.Black
        Me.butSave1.Location = New System.Drawing.Point(459, 5)
        Me.butSave1.Name = "butSave1"
        Me.butSave1.Size = New System.Drawing.Size(55, 23)
        Me.butSave1.TabIndex = 923
        Me.butSave1.Text = "&Save"
        Me.butSave1.UseVisualStyleBackColor = False
        '
        'butDelete1
        '
        Me.butDelete1.BackColor = System.Drawing.SystemColors.Control
        Me.butDelete1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butDelete1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDelete1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDelete1.ForeColor = System.Drawing.Color.Black
        Me.butDelete1.Location = New System.Drawing.Point(520, 5)
        Me.butDelete1.Name = "butDelete1"
        Me.butDelete1.Size = New System.Drawing.Size(55, 23)
        Me.butDelete1.TabIndex = 926
        Me.butDelete1.Text = "&Delete"
        Me.butDelete1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(195, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(435, 40)
        Me.Label3.TabIndex = 922
        Me.Label3.Text = "Electronic Return Under The Maharashtra State Tax on Professions, Trades, Calling" & _
    "s and Employments Act, 1975"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(325, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 16)
        Me.Label2.TabIndex = 921
        Me.Label2.Text = "(See Rule 11,11E)"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 300
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.Black
        Me.cboBranch.Location = New System.Drawing.Point(83, 69)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(104, 21)
        Me.cboBranch.TabIndex = 920
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(5, 73)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 919
        Me.Label20.Text = "Branch"
        '
        'cboMonths
        '
        Me.cboMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonths.ForeColor = System.Drawing.Color.Black
        Me.cboMonths.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonths.Location = New System.Drawing.Point(83, 24)
        Me.cboMonths.Name = "cboMonths"
        Me.cboMonths.Size = New System.Drawing.Size(104, 21)
        Me.cboMonths.TabIndex = 918
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(5, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(42, 13)
        Me.Label38.TabIndex = 917
        Me.Label38.Text = "Month"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(5, 6)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 13)
        Me.Label51.TabIndex = 915
        Me.Label51.Text = "F.Y."
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.ForeColor = System.Drawing.Color.Black
        Me.cboFY.Location = New System.Drawing.Point(83, 3)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(104, 21)
        Me.cboFY.TabIndex = 916
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(351, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form IIIB"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.lblDeductorName)
        Me.Panel2.Controls.Add(Me.mskPeriodTo)
        Me.Panel2.Controls.Add(Me.mskPeriodFrom)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.txtEmail)
        Me.Panel2.Controls.Add(Me.txtDesignation)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.txtVerName)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.sprChallan)
        Me.Panel2.Controls.Add(Me.txtBalanceOrRefund)
        Me.Panel2.Controls.Add(Me.txtAmtAlreadyPaid)
        Me.Panel2.Controls.Add(Me.txtNetPayable)
        Me.Panel2.Controls.Add(Me.txtExcessPaid)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtLateFee)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtPenalty)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtInterestAmount)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtDifferencePaid)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtTotalTaxPayable)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.sprComputation)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.cboPeriodicity)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtEmployerTelephone)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtEmployerEmail)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.cboLocPTtaxOff)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.cboLastReturn)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtMVATTIN)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.cboFirstReturn)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtTIN)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 618)
        Me.Panel2.TabIndex = 1
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Black
        Me.lblDeductorName.Location = New System.Drawing.Point(211, 59)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(0, 13)
        Me.lblDeductorName.TabIndex = 966
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodTo.Location = New System.Drawing.Point(343, 195)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(78, 22)
        Me.mskPeriodTo.TabIndex = 965
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodFrom.Location = New System.Drawing.Point(259, 195)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(78, 22)
        Me.mskPeriodFrom.TabIndex = 964
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtGRN)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtPTRCNo)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtTaxPayerName)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(504, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(469, 94)
        Me.GroupBox1.TabIndex = 963
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Details for MTR-6"
        '
        'txtGRN
        '
        Me.txtGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGRN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGRN.ForeColor = System.Drawing.Color.Black
        Me.txtGRN.Location = New System.Drawing.Point(271, 66)
        Me.txtGRN.MaxLength = 15
        Me.txtGRN.Multiline = True
        Me.txtGRN.Name = "txtGRN"
        Me.txtGRN.Size = New System.Drawing.Size(191, 22)
        Me.txtGRN.TabIndex = 628
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 69)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 16)
        Me.Label25.TabIndex = 627
        Me.Label25.Text = "GRN"
        '
        'txtPTRCNo
        '
        Me.txtPTRCNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPTRCNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPTRCNo.ForeColor = System.Drawing.Color.Black
        Me.txtPTRCNo.Location = New System.Drawing.Point(271, 42)
        Me.txtPTRCNo.MaxLength = 15
        Me.txtPTRCNo.Multiline = True
        Me.txtPTRCNo.Name = "txtPTRCNo"
        Me.txtPTRCNo.Size = New System.Drawing.Size(191, 22)
        Me.txtPTRCNo.TabIndex = 626
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(6, 42)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(259, 16)
        Me.Label40.TabIndex = 625
        Me.Label40.Text = "Profession Tax Registration Certificate No."
        '
        'txtTaxPayerName
        '
        Me.txtTaxPayerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayerName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayerName.ForeColor = System.Drawing.Color.Black
        Me.txtTaxPayerName.Location = New System.Drawing.Point(127, 17)
        Me.txtTaxPayerName.MaxLength = 32767
        Me.txtTaxPayerName.Multiline = True
        Me.txtTaxPayerName.Name = "txtTaxPayerName"
        Me.txtTaxPayerName.Size = New System.Drawing.Size(335, 22)
        Me.txtTaxPayerName.TabIndex = 624
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 19)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(121, 16)
        Me.Label39.TabIndex = 618
        Me.Label39.Text = "Name of TaxPayer"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.ForeColor = System.Drawing.Color.Black
        Me.txtPlace.Location = New System.Drawing.Point(339, 996)
        Me.txtPlace.MaxLength = 15
        Me.txtPlace.Multiline = True
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(271, 22)
        Me.txtPlace.TabIndex = 962
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(179, 973)
        Me.txtEmail.MaxLength = 32767
        Me.txtEmail.Multiline = True
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(431, 22)
        Me.txtEmail.TabIndex = 961
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.ForeColor = System.Drawing.Color.Black
        Me.txtDesignation.Location = New System.Drawing.Point(179, 950)
        Me.txtDesignation.MaxLength = 15
        Me.txtDesignation.Multiline = True
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(431, 22)
        Me.txtDesignation.TabIndex = 960
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(179, 996)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(80, 22)
        Me.mskDate.TabIndex = 959
        Me.mskDate.ValidatingType = GetType(Date)
        '
        'txtVerName
        '
        Me.txtVerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerName.ForeColor = System.Drawing.Color.Black
        Me.txtVerName.Location = New System.Drawing.Point(179, 927)
        Me.txtVerName.MaxLength = 32767
        Me.txtVerName.Multiline = True
        Me.txtVerName.Name = "txtVerName"
        Me.txtVerName.Size = New System.Drawing.Size(431, 22)
        Me.txtVerName.TabIndex = 958
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(295, 1001)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 16)
        Me.Label37.TabIndex = 957
        Me.Label37.Text = "Place"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(10, 976)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(42, 16)
        Me.Label36.TabIndex = 956
        Me.Label36.Text = "Email"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(10, 953)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 16)
        Me.Label35.TabIndex = 955
        Me.Label35.Text = "Designation"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(10, 930)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(163, 16)
        Me.Label34.TabIndex = 954
        Me.Label34.Text = "Name of Authorize Person"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 999)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 16)
        Me.Label33.TabIndex = 953
        Me.Label33.Text = "Date"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(334, 907)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 16)
        Me.Label27.TabIndex = 952
        Me.Label27.Text = "Verification"
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprChallan.Location = New System.Drawing.Point(15, 778)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(732, 126)
        Me.sprChallan.TabIndex = 951
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = TipAppearance3
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 5
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Challan No. / CIN"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount (Rs.)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Payment Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name of the Bank"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch Name"
        Me.sprChallan_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Challan No. / CIN"
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 96.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.sprChallan_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Amount (Rs.)"
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 138.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 4, 22, 18, 22, 53, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 4, 22, 18, 22, 53, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Payment Date"
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 109.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Allahabad Bank", "Andhra Bank", "Bank Of Baroda", "Bank Of India", "Bank of Maharashtra", "Canara Bank", "Central Bank Of India", "Corporation Bank", "Dena Bank", "I D B I", "Indian Bank", "Indian Overseas Bank", "Oriental bank of Commerce", "Punjab National Bank", "R B I", "State Bank of Bikaner&Jaipur", "State Bank of Hyderabad", "State Bank Of India", "State Bank Of Indore", "State Bank Of Mysore", "State Bank of Patiala", "State Bank of Saurashtra", "State Bank of Travancore", "Syndicate Bank", "Union Bank Of India", "United Bank of India", "United Commercial Bank", "Vijaya Bank", "Book Adjustment"}
        ComboBoxCellType1.ListWidth = 300
        ComboBoxCellType1.MaxDrop = 20
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Name of the Bank"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 179.0!
        Me.sprChallan_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "Branch Name"
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 154.0!
        Me.sprChallan_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtBalanceOrRefund
        '
        Me.txtBalanceOrRefund.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBalanceOrRefund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalanceOrRefund.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalanceOrRefund.ForeColor = System.Drawing.Color.Black
        Me.txtBalanceOrRefund.Location = New System.Drawing.Point(791, 729)
        Me.txtBalanceOrRefund.MaxLength = 15
        Me.txtBalanceOrRefund.Multiline = True
        Me.txtBalanceOrRefund.Name = "txtBalanceOrRefund"
        Me.txtBalanceOrRefund.ReadOnly = True
        Me.txtBalanceOrRefund.Size = New System.Drawing.Size(112, 22)
        Me.txtBalanceOrRefund.TabIndex = 950
        Me.txtBalanceOrRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtAlreadyPaid
        '
        Me.txtAmtAlreadyPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAmtAlreadyPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtAlreadyPaid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtAlreadyPaid.ForeColor = System.Drawing.Color.Black
        Me.txtAmtAlreadyPaid.Location = New System.Drawing.Point(791, 706)
        Me.txtAmtAlreadyPaid.MaxLength = 15
        Me.txtAmtAlreadyPaid.Multiline = True
        Me.txtAmtAlreadyPaid.Name = "txtAmtAlreadyPaid"
        Me.txtAmtAlreadyPaid.ReadOnly = True
        Me.txtAmtAlreadyPaid.Size = New System.Drawing.Size(112, 22)
        Me.txtAmtAlreadyPaid.TabIndex = 949
        Me.txtAmtAlreadyPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNetPayable
        '
        Me.txtNetPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtNetPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetPayable.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetPayable.ForeColor = System.Drawing.Color.Black
        Me.txtNetPayable.Location = New System.Drawing.Point(791, 682)
        Me.txtNetPayable.MaxLength = 15
        Me.txtNetPayable.Multiline = True
        Me.txtNetPayable.Name = "txtNetPayable"
        Me.txtNetPayable.ReadOnly = True
        Me.txtNetPayable.Size = New System.Drawing.Size(112, 22)
        Me.txtNetPayable.TabIndex = 947
        Me.txtNetPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExcessPaid
        '
        Me.txtExcessPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExcessPaid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcessPaid.ForeColor = System.Drawing.Color.Black
        Me.txtExcessPaid.Location = New System.Drawing.Point(791, 659)
        Me.txtExcessPaid.MaxLength = 15
        Me.txtExcessPaid.Multiline = True
        Me.txtExcessPaid.Name = "txtExcessPaid"
        Me.txtExcessPaid.Size = New System.Drawing.Size(112, 22)
        Me.txtExcessPaid.TabIndex = 946
        Me.txtExcessPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 754)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(395, 16)
        Me.Label32.TabIndex = 945
        Me.Label32.Text = "17. Details of the Amount Already Paid in Challan For PT"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 732)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(268, 16)
        Me.Label31.TabIndex = 944
        Me.Label31.Text = "16. Balance Amount payable / refundable (-)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 709)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(422, 16)
        Me.Label30.TabIndex = 943
        Me.Label30.Text = "15. Amount already paid with challan for PT (Furnish details in Point 17)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 685)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(238, 16)
        Me.Label29.TabIndex = 942
        Me.Label29.Text = "14. Net amount payable / refundable (-)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 662)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(337, 16)
        Me.Label28.TabIndex = 941
        Me.Label28.Text = "13. Less: Excess Paid, If any in the Previous Month/Year"
        '
        'txtLateFee
        '
        Me.txtLateFee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLateFee.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLateFee.ForeColor = System.Drawing.Color.Black
        Me.txtLateFee.Location = New System.Drawing.Point(791, 636)
        Me.txtLateFee.MaxLength = 15
        Me.txtLateFee.Multiline = True
        Me.txtLateFee.Name = "txtLateFee"
        Me.txtLateFee.Size = New System.Drawing.Size(112, 22)
        Me.txtLateFee.TabIndex = 940
        Me.txtLateFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 639)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 938
        Me.Label26.Text = "12. Late Return Fee"
        '
        'txtPenalty
        '
        Me.txtPenalty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalty.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalty.ForeColor = System.Drawing.Color.Black
        Me.txtPenalty.Location = New System.Drawing.Point(791, 613)
        Me.txtPenalty.MaxLength = 15
        Me.txtPenalty.Multiline = True
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(112, 22)
        Me.txtPenalty.TabIndex = 936
        Me.txtPenalty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 616)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 16)
        Me.Label24.TabIndex = 935
        Me.Label24.Text = "11. Penalty"
        '
        'txtInterestAmount
        '
        Me.txtInterestAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterestAmount.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestAmount.ForeColor = System.Drawing.Color.Black
        Me.txtInterestAmount.Location = New System.Drawing.Point(791, 590)
        Me.txtInterestAmount.MaxLength = 15
        Me.txtInterestAmount.Multiline = True
        Me.txtInterestAmount.Name = "txtInterestAmount"
        Me.txtInterestAmount.Size = New System.Drawing.Size(112, 22)
        Me.txtInterestAmount.TabIndex = 934
        Me.txtInterestAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 593)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 16)
        Me.Label23.TabIndex = 933
        Me.Label23.Text = "10. Interest Amount"
        '
        'txtDifferencePaid
        '
        Me.txtDifferencePaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDifferencePaid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifferencePaid.ForeColor = System.Drawing.Color.Black
        Me.txtDifferencePaid.Location = New System.Drawing.Point(791, 567)
        Me.txtDifferencePaid.MaxLength = 15
        Me.txtDifferencePaid.Multiline = True
        Me.txtDifferencePaid.Name = "txtDifferencePaid"
        Me.txtDifferencePaid.Size = New System.Drawing.Size(112, 22)
        Me.txtDifferencePaid.TabIndex = 932
        Me.txtDifferencePaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 570)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(278, 16)
        Me.Label22.TabIndex = 931
        Me.Label22.Text = "9. Difference Amount Paid for Previous Period"
        '
        'txtTotalTaxPayable
        '
        Me.txtTotalTaxPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTotalTaxPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxPayable.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxPayable.ForeColor = System.Drawing.Color.Black
        Me.txtTotalTaxPayable.Location = New System.Drawing.Point(791, 543)
        Me.txtTotalTaxPayable.MaxLength = 15
        Me.txtTotalTaxPayable.Multiline = True
        Me.txtTotalTaxPayable.Name = "txtTotalTaxPayable"
        Me.txtTotalTaxPayable.Size = New System.Drawing.Size(112, 22)
        Me.txtTotalTaxPayable.TabIndex = 930
        Me.txtTotalTaxPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 546)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 16)
        Me.Label21.TabIndex = 929
        Me.Label21.Text = "8. Total Tax Payable"
        '
        'sprComputation
        '
        Me.sprComputation.About = "3.0.2004.2005"
        Me.sprComputation.AccessibleDescription = "sprComputation, Sheet1, Row 0, Column 0, Don not Exceed Rs. 2500"
        Me.sprComputation.BackColor = System.Drawing.SystemColors.Control
        Me.sprComputation.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprComputation.Location = New System.Drawing.Point(4, 253)
        Me.sprComputation.Name = "sprComputation"
        Me.sprComputation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprComputation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprComputation_Sheet1})
        Me.sprComputation.Size = New System.Drawing.Size(910, 279)
        Me.sprComputation.TabIndex = 928
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprComputation.TextTipAppearance = TipAppearance2
        Me.sprComputation.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprComputation_Sheet1
        '
        Me.sprComputation_Sheet1.Reset()
        Me.sprComputation_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprComputation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprComputation_Sheet1.ColumnCount = 16
        Me.sprComputation_Sheet1.ColumnHeader.RowCount = 2
        Me.sprComputation_Sheet1.RowCount = 6
        Me.sprComputation_Sheet1.Cells.Get(0, 0).Value = "Don not Exceed Rs. 2500"
        Me.sprComputation_Sheet1.Cells.Get(0, 1).Value = "Nil"
        Me.sprComputation_Sheet1.Cells.Get(0, 15).Locked = False
        Me.sprComputation_Sheet1.Cells.Get(1, 0).Value = "Exceed Rs. 2500 but do not Exceed Rs. 3500"
        Me.sprComputation_Sheet1.Cells.Get(1, 1).Value = "60"
        Me.sprComputation_Sheet1.Cells.Get(1, 15).Locked = False
        Me.sprComputation_Sheet1.Cells.Get(2, 0).Value = "Exceed Rs. 3500 but do not Exceed Rs. 5000"
        Me.sprComputation_Sheet1.Cells.Get(2, 1).Value = "120"
        Me.sprComputation_Sheet1.Cells.Get(2, 15).Locked = False
        Me.sprComputation_Sheet1.Cells.Get(3, 0).Value = "Exceed Rs. 5000 but do not Exceed Rs. 7500"
        Me.sprComputation_Sheet1.Cells.Get(3, 1).Value = "175/-  upto 30/07/2014 and thereafter Nil"
        Me.sprComputation_Sheet1.Cells.Get(4, 0).Value = "Exceed Rs. 7500 but do not Exceed Rs. 10000"
        Me.sprComputation_Sheet1.Cells.Get(4, 1).Value = "175"
        Me.sprComputation_Sheet1.Cells.Get(5, 0).Value = "Exceed Rs. 10000"
        Me.sprComputation_Sheet1.Cells.Get(5, 1).Value = "Rs. 200 per month except for Feb / Rs. 300 for  the Month of Feb"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Salary Slab"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Rate of Tax p.m."
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 12
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "No. of Employee whose Salary paid for the Month"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Total"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 2
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Amount of Tax Deducted"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Mar"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Apr"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "May"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "June"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "July"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Aug"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Sept"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Oct"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Nov"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "Dec"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "Jan"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "Feb"
        Me.sprComputation_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "Total"
        Me.sprComputation_Sheet1.ColumnHeader.Rows.Get(0).Height = 48.0!
        Me.sprComputation_Sheet1.ColumnHeader.Rows.Get(1).Height = 29.0!
        Me.sprComputation_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        TextCellType3.MaxLength = 10000
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprComputation_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.sprComputation_Sheet1.Columns.Get(0).Locked = True
        Me.sprComputation_Sheet1.Columns.Get(0).Width = 140.0!
        Me.sprComputation_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        TextCellType4.MaxLength = 1000
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprComputation_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprComputation_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprComputation_Sheet1.Columns.Get(1).Locked = True
        Me.sprComputation_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprComputation_Sheet1.Columns.Get(1).Width = 132.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 100000000.0R
        NumberCellType2.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprComputation_Sheet1.Columns.Get(2).Label = "Mar"
        Me.sprComputation_Sheet1.Columns.Get(2).Width = 40.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 100000000.0R
        NumberCellType3.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprComputation_Sheet1.Columns.Get(3).Label = "Apr"
        Me.sprComputation_Sheet1.Columns.Get(3).Width = 40.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 100000000.0R
        NumberCellType4.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.sprComputation_Sheet1.Columns.Get(4).Label = "May"
        Me.sprComputation_Sheet1.Columns.Get(4).Width = 40.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 100000000.0R
        NumberCellType5.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.sprComputation_Sheet1.Columns.Get(5).Label = "June"
        Me.sprComputation_Sheet1.Columns.Get(5).Width = 40.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 100000000.0R
        NumberCellType6.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(6).CellType = NumberCellType6
        Me.sprComputation_Sheet1.Columns.Get(6).Label = "July"
        Me.sprComputation_Sheet1.Columns.Get(6).Width = 40.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 100000000.0R
        NumberCellType7.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(7).CellType = NumberCellType7
        Me.sprComputation_Sheet1.Columns.Get(7).Label = "Aug"
        Me.sprComputation_Sheet1.Columns.Get(7).Width = 40.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 100000000.0R
        NumberCellType8.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(8).CellType = NumberCellType8
        Me.sprComputation_Sheet1.Columns.Get(8).Label = "Sept"
        Me.sprComputation_Sheet1.Columns.Get(8).Width = 40.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 100000000.0R
        NumberCellType9.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(9).CellType = NumberCellType9
        Me.sprComputation_Sheet1.Columns.Get(9).Label = "Oct"
        Me.sprComputation_Sheet1.Columns.Get(9).Width = 40.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 100000000.0R
        NumberCellType10.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(10).CellType = NumberCellType10
        Me.sprComputation_Sheet1.Columns.Get(10).Label = "Nov"
        Me.sprComputation_Sheet1.Columns.Get(10).Width = 40.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 100000000.0R
        NumberCellType11.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(11).CellType = NumberCellType11
        Me.sprComputation_Sheet1.Columns.Get(11).Label = "Dec"
        Me.sprComputation_Sheet1.Columns.Get(11).Width = 40.0!
        NumberCellType12.DecimalPlaces = 0
        NumberCellType12.MaximumValue = 100000000.0R
        NumberCellType12.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(12).CellType = NumberCellType12
        Me.sprComputation_Sheet1.Columns.Get(12).Label = "Jan"
        Me.sprComputation_Sheet1.Columns.Get(12).Width = 40.0!
        NumberCellType13.DecimalPlaces = 0
        NumberCellType13.MaximumValue = 100000000.0R
        NumberCellType13.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(13).CellType = NumberCellType13
        Me.sprComputation_Sheet1.Columns.Get(13).Label = "Feb"
        Me.sprComputation_Sheet1.Columns.Get(13).Width = 40.0!
        Me.sprComputation_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.MaximumValue = 1000000000.0R
        NumberCellType14.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(14).CellType = NumberCellType14
        Me.sprComputation_Sheet1.Columns.Get(14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprComputation_Sheet1.Columns.Get(14).Label = "Total"
        Me.sprComputation_Sheet1.Columns.Get(14).Locked = True
        Me.sprComputation_Sheet1.Columns.Get(14).Width = 53.0!
        Me.sprComputation_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType15.DecimalPlaces = 0
        NumberCellType15.MaximumValue = 1000000000.0R
        NumberCellType15.MinimumValue = -10000000.0R
        Me.sprComputation_Sheet1.Columns.Get(15).CellType = NumberCellType15
        Me.sprComputation_Sheet1.Columns.Get(15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprComputation_Sheet1.Columns.Get(15).Locked = True
        Me.sprComputation_Sheet1.Columns.Get(15).Width = 61.0!
        Me.sprComputation_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprComputation_Sheet1.Rows.Get(1).Height = 32.0!
        Me.sprComputation_Sheet1.Rows.Get(2).Height = 31.0!
        Me.sprComputation_Sheet1.Rows.Get(3).Height = 36.0!
        Me.sprComputation_Sheet1.Rows.Get(4).Height = 31.0!
        Me.sprComputation_Sheet1.Rows.Get(5).Height = 46.0!
        Me.sprComputation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(347, 231)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(235, 16)
        Me.Label19.TabIndex = 927
        Me.Label19.Text = "7. Computation of Profession Tax"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(355, 176)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 16)
        Me.Label17.TabIndex = 924
        Me.Label17.Text = "Period to"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(265, 176)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 16)
        Me.Label18.TabIndex = 923
        Me.Label18.Text = "Period from"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 196)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 16)
        Me.Label16.TabIndex = 922
        Me.Label16.Text = "6. Period Covered by Return"
        '
        'cboPeriodicity
        '
        Me.cboPeriodicity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodicity.DropDownWidth = 300
        Me.cboPeriodicity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPeriodicity.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPeriodicity.Items.AddRange(New Object() {"Monthly", "Yearly"})
        Me.cboPeriodicity.Location = New System.Drawing.Point(257, 155)
        Me.cboPeriodicity.Name = "cboPeriodicity"
        Me.cboPeriodicity.Size = New System.Drawing.Size(163, 21)
        Me.cboPeriodicity.TabIndex = 921
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 157)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(256, 16)
        Me.Label15.TabIndex = 626
        Me.Label15.Text = "5. Periodicity of return (Select appropriate)"
        '
        'txtEmployerTelephone
        '
        Me.txtEmployerTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerTelephone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerTelephone.ForeColor = System.Drawing.Color.Black
        Me.txtEmployerTelephone.Location = New System.Drawing.Point(257, 132)
        Me.txtEmployerTelephone.MaxLength = 15
        Me.txtEmployerTelephone.Multiline = True
        Me.txtEmployerTelephone.Name = "txtEmployerTelephone"
        Me.txtEmployerTelephone.Size = New System.Drawing.Size(241, 22)
        Me.txtEmployerTelephone.TabIndex = 625
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(40, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(173, 16)
        Me.Label13.TabIndex = 624
        Me.Label13.Text = "Telephone No. of Employer"
        '
        'txtEmployerEmail
        '
        Me.txtEmployerEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmployerEmail.Location = New System.Drawing.Point(257, 109)
        Me.txtEmployerEmail.MaxLength = 32767
        Me.txtEmployerEmail.Multiline = True
        Me.txtEmployerEmail.Name = "txtEmployerEmail"
        Me.txtEmployerEmail.Size = New System.Drawing.Size(241, 22)
        Me.txtEmployerEmail.TabIndex = 623
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(40, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 622
        Me.Label12.Text = "Email ID of Employer"
        '
        'cboLocPTtaxOff
        '
        Me.cboLocPTtaxOff.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cboLocPTtaxOff.FormattingEnabled = True
        Me.cboLocPTtaxOff.Items.AddRange(New Object() {"01-Mumbai", "05-Thane", "06-Kalyan", "07-Palgar", "08-Nalasopara", "09-Pune", "10-Solapur", "11-Barshi", "12-Nashik", "13-Malegaon", "14-Dhule", "15-Jalgaon", "16-Ahmednagar", "17-Kolhapur", "18-Satara", "19-Sangli", "20-Ratnagiri", "21-Oras", "22-Nagpur", "23-Akola", "24-Amravati", "25-Vardha", "26-Yeotmal", "27-Chandrapur", "28-Gondia", "29-Khamgaon", "30-Gadchiroli", "31-Aurangabad", "32-Beed", "33-Parbhani", "34-Latur", "35-Nanded", "36-Osmanabad", "37-Jalna", "38-Bhandara", "39-Hingoli", "40-Nandurbar", "41-Raigad", "42-Washim", "43-Alibaugh", "44-Bhayendar"})
        Me.cboLocPTtaxOff.Location = New System.Drawing.Point(257, 84)
        Me.cboLocPTtaxOff.Name = "cboLocPTtaxOff"
        Me.cboLocPTtaxOff.Size = New System.Drawing.Size(163, 23)
        Me.cboLocPTtaxOff.TabIndex = 621
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(40, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 35)
        Me.Label11.TabIndex = 620
        Me.Label11.Text = "Location of Profession Tax Officer Having Jurisdiction over"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 619
        Me.Label10.Text = "4. Address"
        '
        'cboLastReturn
        '
        Me.cboLastReturn.FormattingEnabled = True
        Me.cboLastReturn.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboLastReturn.Location = New System.Drawing.Point(775, 31)
        Me.cboLastReturn.Name = "cboLastReturn"
        Me.cboLastReturn.Size = New System.Drawing.Size(55, 21)
        Me.cboLastReturn.TabIndex = 618
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(404, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(372, 16)
        Me.Label9.TabIndex = 617
        Me.Label9.Text = "Whether Last Return ? (In case of Cancellation of Registration)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(369, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 16)
        Me.Label8.TabIndex = 616
        Me.Label8.Text = "V"
        '
        'txtMVATTIN
        '
        Me.txtMVATTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMVATTIN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMVATTIN.ForeColor = System.Drawing.Color.Black
        Me.txtMVATTIN.Location = New System.Drawing.Point(214, 30)
        Me.txtMVATTIN.MaxLength = 15
        Me.txtMVATTIN.Multiline = True
        Me.txtMVATTIN.Name = "txtMVATTIN"
        Me.txtMVATTIN.Size = New System.Drawing.Size(149, 22)
        Me.txtMVATTIN.TabIndex = 615
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 16)
        Me.Label7.TabIndex = 614
        Me.Label7.Text = "2. M.V.A.T. TIN /( IF any)"
        '
        'cboFirstReturn
        '
        Me.cboFirstReturn.FormattingEnabled = True
        Me.cboFirstReturn.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboFirstReturn.Location = New System.Drawing.Point(775, 7)
        Me.cboFirstReturn.Name = "cboFirstReturn"
        Me.cboFirstReturn.Size = New System.Drawing.Size(55, 21)
        Me.cboFirstReturn.TabIndex = 613
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(404, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(311, 16)
        Me.Label6.TabIndex = 612
        Me.Label6.Text = "Whether First Return ? (In case of New Registration)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(369, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 16)
        Me.Label5.TabIndex = 611
        Me.Label5.Text = "P"
        '
        'txtTIN
        '
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.ForeColor = System.Drawing.Color.Black
        Me.txtTIN.Location = New System.Drawing.Point(214, 7)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Multiline = True
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(149, 22)
        Me.txtTIN.TabIndex = 610
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(201, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1. Professional Tax R.C.No.(TIN)"
        '
        'frmFormIIIB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 714)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFormIIIB"
        Me.Text = "Form IIIB - Maharashtra Professional Tax Return"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprComputation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprComputation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
