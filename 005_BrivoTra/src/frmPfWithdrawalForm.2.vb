Partial Public Class frmPfWithdrawalForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPfWithdrawalForm))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim Picture2 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(Nothing, System.Drawing.Image), FarPoint.Win.RenderStyle.Center, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.cboMemberList = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.mskChqDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtChqNo = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtDebtItemNo = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.mskMODate = New System.Windows.Forms.MaskedTextBox()
        Me.txtNetAmountPaidByMO = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtMOCommissioner = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtPassedRs1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtpassedRs = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtSection = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtMoAccountNo = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtPINo = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtUnderRs = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.grpAdvancedStamp = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtSRO = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtAdvancedRs1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtAdvancedRs = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.mskNonemployementDeclarationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEncl = New System.Windows.Forms.TextBox()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.mskInformationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.sprForm10 = New FarPoint.Win.Spread.FpSpread()
        Me.sprForm10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sprForm5 = New FarPoint.Win.Spread.FpSpread()
        Me.sprForm5_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grpContribution = New System.Windows.Forms.GroupBox()
        Me.sprContribution = New FarPoint.Win.Spread.FpSpread()
        Me.sprContribution_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtBranchAddr3 = New System.Windows.Forms.TextBox()
        Me.txtBranchAddr2 = New System.Windows.Forms.TextBox()
        Me.txtBranchAddr1 = New System.Windows.Forms.TextBox()
        Me.txtSBAccountNO = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkAccountPayee = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkMO = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPostalPIN = New System.Windows.Forms.TextBox()
        Me.txtPostalAddr3 = New System.Windows.Forms.TextBox()
        Me.txtPostalAddr2 = New System.Windows.Forms.TextBox()
        Me.txtPostalAddr1 = New System.Windows.Forms.TextBox()
        Me.txtAddrFatherName = New System.Windows.Forms.TextBox()
        Me.txtAddName = New System.Windows.Forms.TextBox()
        Me.txtReasonForLeaving = New System.Windows.Forms.TextBox()
        Me.txtLeavingDate = New System.Windows.Forms.TextBox()
        Me.txtPfAccountNo = New System.Windows.Forms.TextBox()
        Me.txtEsttAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEsttAddr1 = New System.Windows.Forms.TextBox()
        Me.txtEsttname = New System.Windows.Forms.TextBox()
        Me.txtFathername = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.grpAdvancedStamp.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.sprForm10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprForm10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprForm5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprForm5_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpContribution.SuspendLayout()
        CType(Me.sprContribution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprContribution_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.txtBranchName)
        Me.Panel1.Controls.Add(Me.txtBankName)
        Me.Panel1.Controls.Add(Me.cboMemberList)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.grpAdvancedStamp)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.txtEncl)
        Me.Panel1.Controls.Add(Me.txtEmployerDesignation)
        Me.Panel1.Controls.Add(Me.mskInformationDate)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.grpContribution)
        Me.Panel1.Controls.Add(Me.txtBranchAddr3)
        Me.Panel1.Controls.Add(Me.txtBranchAddr2)
        Me.Panel1.Controls.Add(Me.txtBranchAddr1)
        Me.Panel1.Controls.Add(Me.txtSBAccountNO)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.chkAccountPayee)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.chkMO)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtPostalPIN)
        Me.Panel1.Controls.Add(Me.txtPostalAddr3)
        Me.Panel1.Controls.Add(Me.txtPostalAddr2)
        Me.Panel1.Controls.Add(Me.txtPostalAddr1)
        Me.Panel1.Controls.Add(Me.txtAddrFatherName)
        Me.Panel1.Controls.Add(Me.txtAddName)
        Me.Panel1.Controls.Add(Me.txtReasonForLeaving)
        Me.Panel1.Controls.Add(Me.txtLeavingDate)
        Me.Panel1.Controls.Add(Me.txtPfAccountNo)
        Me.Panel1.Controls.Add(Me.txtEsttAddr2)
        Me.Panel1.Controls.Add(Me.txtEsttAddr1)
        Me.Panel1.Controls.Add(Me.txtEsttname)
        Me.Panel1.Controls.Add(Me.txtFathername)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 546)
        Me.Panel1.TabIndex = 28
        '
        'txtBranchName
        '
        Me.txtBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchName.Location = New System.Drawing.Point(192, 533)
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Size = New System.Drawing.Size(431, 20)
        Me.txtBranchName.TabIndex = 54
        '
        'txtBankName
        '
        Me.txtBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.Location = New System.Drawing.Point(192, 511)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(431, 20)
        Me.txtBankName.TabIndex = 53
        '
        'cboMemberList
        '
        Me.cboMemberList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMemberList.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMemberList.FormattingEnabled = True
        Me.cboMemberList.Location = New System.Drawing.Point(310, 11)
        Me.cboMemberList.Name = "cboMemberList"
        Me.cboMemberList.Size = New System.Drawing.Size(316, 21)
        Me.cboMemberList.TabIndex = 79
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtRemarks)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(11, 2682)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(660, 100)
        Me.GroupBox8.TabIndex = 78
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "REMARKS"
        '
        'txtRemarks
        '
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(9, 19)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(634, 65)
        Me.txtRemarks.TabIndex = 86
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.mskChqDate)
        Me.GroupBox7.Controls.Add(Me.Label55)
        Me.GroupBox7.Controls.Add(Me.txtChqNo)
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.txtDebtItemNo)
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Controls.Add(Me.Label63)
        Me.GroupBox7.Controls.Add(Me.Label64)
        Me.GroupBox7.Controls.Add(Me.Label65)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(11, 2451)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(660, 228)
        Me.GroupBox7.TabIndex = 77
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "For Use In Cash Section"
        '
        'mskChqDate
        '
        Me.mskChqDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskChqDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskChqDate.Location = New System.Drawing.Point(379, 28)
        Me.mskChqDate.Mask = "00/00/0000"
        Me.mskChqDate.Name = "mskChqDate"
        Me.mskChqDate.Size = New System.Drawing.Size(98, 20)
        Me.mskChqDate.TabIndex = 98
        Me.mskChqDate.ValidatingType = GetType(Date)
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(520, 179)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(27, 15)
        Me.Label55.TabIndex = 96
        Me.Label55.Text = "R.C"
        '
        'txtChqNo
        '
        Me.txtChqNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChqNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChqNo.Location = New System.Drawing.Point(186, 28)
        Me.txtChqNo.Name = "txtChqNo"
        Me.txtChqNo.Size = New System.Drawing.Size(148, 20)
        Me.txtChqNo.TabIndex = 95
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(265, 179)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(25, 15)
        Me.Label57.TabIndex = 92
        Me.Label57.Text = "A.C"
        '
        'txtDebtItemNo
        '
        Me.txtDebtItemNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDebtItemNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebtItemNo.Location = New System.Drawing.Point(186, 64)
        Me.txtDebtItemNo.Name = "txtDebtItemNo"
        Me.txtDebtItemNo.Size = New System.Drawing.Size(148, 20)
        Me.txtDebtItemNo.TabIndex = 85
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(14, 64)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(170, 15)
        Me.Label62.TabIndex = 82
        Me.Label62.Text = "Account No. 01 Debt Item No. "
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(340, 28)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 15)
        Me.Label63.TabIndex = 80
        Me.Label63.Text = "Date"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(483, 28)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(139, 15)
        Me.Label64.TabIndex = 79
        Me.Label64.Text = "vide Cash Book  ( Bank )"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(16, 179)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(26, 15)
        Me.Label65.TabIndex = 74
        Me.Label65.Text = "S.S"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(10, 28)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(178, 15)
        Me.Label66.TabIndex = 66
        Me.Label66.Text = "Paid by inclusion in cheque No."
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.mskMODate)
        Me.GroupBox6.Controls.Add(Me.txtNetAmountPaidByMO)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.txtMOCommissioner)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.txtPassedRs1)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.txtpassedRs)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.txtSection)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.txtMoAccountNo)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.txtPINo)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.txtUnderRs)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(11, 2060)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(660, 390)
        Me.GroupBox6.TabIndex = 76
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "For the use of Commissioner's Office"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(396, 360)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(233, 15)
        Me.Label53.TabIndex = 99
        Me.Label53.Text = "Astt. Accounts Officer / Astt. Commissioner"
        '
        'mskMODate
        '
        Me.mskMODate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskMODate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskMODate.Location = New System.Drawing.Point(385, 294)
        Me.mskMODate.Mask = "00/00/0000"
        Me.mskMODate.Name = "mskMODate"
        Me.mskMODate.Size = New System.Drawing.Size(98, 20)
        Me.mskMODate.TabIndex = 98
        Me.mskMODate.ValidatingType = GetType(Date)
        '
        'txtNetAmountPaidByMO
        '
        Me.txtNetAmountPaidByMO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmountPaidByMO.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountPaidByMO.Location = New System.Drawing.Point(186, 294)
        Me.txtNetAmountPaidByMO.Name = "txtNetAmountPaidByMO"
        Me.txtNetAmountPaidByMO.Size = New System.Drawing.Size(161, 20)
        Me.txtNetAmountPaidByMO.TabIndex = 97
        Me.txtNetAmountPaidByMO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(16, 294)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(363, 15)
        Me.Label52.TabIndex = 96
        Me.Label52.Text = "Net amount to be paid by M.O                                                        " & _
            "Date" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtMOCommissioner
        '
        Me.txtMOCommissioner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMOCommissioner.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOCommissioner.Location = New System.Drawing.Point(177, 253)
        Me.txtMOCommissioner.Name = "txtMOCommissioner"
        Me.txtMOCommissioner.Size = New System.Drawing.Size(148, 20)
        Me.txtMOCommissioner.TabIndex = 95
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(16, 253)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(155, 15)
        Me.Label51.TabIndex = 94
        Me.Label51.Text = "M.O Commissioner (if any )"
        '
        'txtPassedRs1
        '
        Me.txtPassedRs1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassedRs1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassedRs1.Location = New System.Drawing.Point(294, 227)
        Me.txtPassedRs1.Name = "txtPassedRs1"
        Me.txtPassedRs1.Size = New System.Drawing.Size(353, 20)
        Me.txtPassedRs1.TabIndex = 93
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(219, 227)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(69, 15)
        Me.Label50.TabIndex = 92
        Me.Label50.Text = "( In Words )"
        '
        'txtpassedRs
        '
        Me.txtpassedRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpassedRs.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpassedRs.Location = New System.Drawing.Point(47, 227)
        Me.txtpassedRs.Name = "txtpassedRs"
        Me.txtpassedRs.Size = New System.Drawing.Size(167, 20)
        Me.txtpassedRs.TabIndex = 91
        Me.txtpassedRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(16, 227)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(25, 15)
        Me.Label49.TabIndex = 90
        Me.Label49.Text = "Rs."
        '
        'txtSection
        '
        Me.txtSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSection.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSection.Location = New System.Drawing.Point(66, 160)
        Me.txtSection.Name = "txtSection"
        Me.txtSection.Size = New System.Drawing.Size(257, 20)
        Me.txtSection.TabIndex = 89
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(15, 160)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(48, 15)
        Me.Label48.TabIndex = 88
        Me.Label48.Text = "Section"
        '
        'txtMoAccountNo
        '
        Me.txtMoAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoAccountNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoAccountNo.Location = New System.Drawing.Point(369, 137)
        Me.txtMoAccountNo.Name = "txtMoAccountNo"
        Me.txtMoAccountNo.Size = New System.Drawing.Size(257, 20)
        Me.txtMoAccountNo.TabIndex = 87
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(221, 137)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(142, 15)
        Me.Label45.TabIndex = 86
        Me.Label45.Text = "M.o/Cheque Account No."
        '
        'txtPINo
        '
        Me.txtPINo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPINo.Location = New System.Drawing.Point(66, 137)
        Me.txtPINo.Name = "txtPINo"
        Me.txtPINo.Size = New System.Drawing.Size(148, 20)
        Me.txtPINo.TabIndex = 85
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(15, 137)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(49, 15)
        Me.Label41.TabIndex = 84
        Me.Label41.Text = "P. I. No."
        '
        'txtUnderRs
        '
        Me.txtUnderRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnderRs.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnderRs.Location = New System.Drawing.Point(78, 114)
        Me.txtUnderRs.Name = "txtUnderRs"
        Me.txtUnderRs.Size = New System.Drawing.Size(548, 20)
        Me.txtUnderRs.TabIndex = 83
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(10, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(62, 15)
        Me.Label42.TabIndex = 82
        Me.Label42.Text = "Under Rs."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(6, 58)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 15)
        Me.Label43.TabIndex = 80
        Me.Label43.Text = "Clerk"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(517, 58)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(109, 15)
        Me.Label44.TabIndex = 79
        Me.Label44.Text = "Section Supervisor"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(15, 199)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(132, 15)
        Me.Label46.TabIndex = 74
        Me.Label46.Text = "Passed for payment for"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(6, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(507, 15)
        Me.Label47.TabIndex = 66
        Me.Label47.Text = "A/c settled in Part / Full Entered in F. 21 A and W/d Register / Form 3(EPF) / Fo" & _
            "rm 9 (Revised)"
        '
        'grpAdvancedStamp
        '
        Me.grpAdvancedStamp.Controls.Add(Me.Panel5)
        Me.grpAdvancedStamp.Controls.Add(Me.Label40)
        Me.grpAdvancedStamp.Controls.Add(Me.txtSRO)
        Me.grpAdvancedStamp.Controls.Add(Me.Label39)
        Me.grpAdvancedStamp.Controls.Add(Me.Label38)
        Me.grpAdvancedStamp.Controls.Add(Me.txtAdvancedRs1)
        Me.grpAdvancedStamp.Controls.Add(Me.Label37)
        Me.grpAdvancedStamp.Controls.Add(Me.txtAdvancedRs)
        Me.grpAdvancedStamp.Controls.Add(Me.Panel4)
        Me.grpAdvancedStamp.Controls.Add(Me.Label34)
        Me.grpAdvancedStamp.Controls.Add(Me.Label36)
        Me.grpAdvancedStamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAdvancedStamp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpAdvancedStamp.Location = New System.Drawing.Point(11, 1773)
        Me.grpAdvancedStamp.Name = "grpAdvancedStamp"
        Me.grpAdvancedStamp.Size = New System.Drawing.Size(660, 286)
        Me.grpAdvancedStamp.TabIndex = 75
        Me.grpAdvancedStamp.TabStop = False
        Me.grpAdvancedStamp.Text = "Advanced Stamped receipt (to be furnished only in case of 8(b) above)"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Location = New System.Drawing.Point(520, 101)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(95, 83)
        Me.Panel5.TabIndex = 83
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(-1, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(98, 30)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "     Affix 1Rs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Revenue Stamp."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(6, 78)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(503, 15)
        Me.Label40.TabIndex = 82
        Me.Label40.Text = "by deposit in my Saving Bank Account towards the settlement of my Provident Fund " & _
            "account."
        '
        'txtSRO
        '
        Me.txtSRO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSRO.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSRO.Location = New System.Drawing.Point(399, 58)
        Me.txtSRO.Name = "txtSRO"
        Me.txtSRO.Size = New System.Drawing.Size(255, 20)
        Me.txtSRO.TabIndex = 81
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(6, 58)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(397, 15)
        Me.Label39.TabIndex = 80
        Me.Label39.Text = "From Regional Provident Fund Commissioner Officer -in-Charge. S.R.O."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(614, 29)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 15)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "only)"
        '
        'txtAdvancedRs1
        '
        Me.txtAdvancedRs1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancedRs1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancedRs1.Location = New System.Drawing.Point(304, 29)
        Me.txtAdvancedRs1.Name = "txtAdvancedRs1"
        Me.txtAdvancedRs1.Size = New System.Drawing.Size(304, 20)
        Me.txtAdvancedRs1.TabIndex = 78
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(247, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 15)
        Me.Label37.TabIndex = 77
        Me.Label37.Text = "(Ruppes"
        '
        'txtAdvancedRs
        '
        Me.txtAdvancedRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancedRs.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancedRs.Location = New System.Drawing.Point(131, 29)
        Me.txtAdvancedRs.Name = "txtAdvancedRs"
        Me.txtAdvancedRs.Size = New System.Drawing.Size(113, 20)
        Me.txtAdvancedRs.TabIndex = 76
        Me.txtAdvancedRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(357, 222)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(290, 1)
        Me.Panel4.TabIndex = 75
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(372, 226)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(268, 30)
        Me.Label34.TabIndex = 74
        Me.Label34.Text = "Signature or Left / Right hand thumb impression" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      " & _
            "         of the member"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(4, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(119, 15)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "Received sum of Rs."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel3)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.mskNonemployementDeclarationDate)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(11, 1628)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(660, 144)
        Me.GroupBox4.TabIndex = 74
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Declaration of non - employement"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(357, 95)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(290, 1)
        Me.Panel3.TabIndex = 75
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(372, 99)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(268, 30)
        Me.Label33.TabIndex = 74
        Me.Label33.Text = "Signature or Left / Right hand thumb impression" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      " & _
            "         of the member"
        '
        'mskNonemployementDeclarationDate
        '
        Me.mskNonemployementDeclarationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskNonemployementDeclarationDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskNonemployementDeclarationDate.Location = New System.Drawing.Point(98, 105)
        Me.mskNonemployementDeclarationDate.Mask = "00/00/0000"
        Me.mskNonemployementDeclarationDate.Name = "mskNonemployementDeclarationDate"
        Me.mskNonemployementDeclarationDate.Size = New System.Drawing.Size(98, 20)
        Me.mskNonemployementDeclarationDate.TabIndex = 73
        Me.mskNonemployementDeclarationDate.ValidatingType = GetType(Date)
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(40, 105)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 15)
        Me.Label32.TabIndex = 72
        Me.Label32.Text = "Date:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(6, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(641, 30)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = resources.GetString("Label31.Text")
        '
        'txtEncl
        '
        Me.txtEncl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEncl.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEncl.Location = New System.Drawing.Point(147, 1602)
        Me.txtEncl.Name = "txtEncl"
        Me.txtEncl.Size = New System.Drawing.Size(171, 20)
        Me.txtEncl.TabIndex = 73
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(147, 1576)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(171, 20)
        Me.txtEmployerDesignation.TabIndex = 72
        '
        'mskInformationDate
        '
        Me.mskInformationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskInformationDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskInformationDate.Location = New System.Drawing.Point(147, 1543)
        Me.mskInformationDate.Mask = "00/00/0000"
        Me.mskInformationDate.Name = "mskInformationDate"
        Me.mskInformationDate.Size = New System.Drawing.Size(98, 20)
        Me.mskInformationDate.TabIndex = 71
        Me.mskInformationDate.ValidatingType = GetType(Date)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(397, 1518)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(268, 30)
        Me.Label30.TabIndex = 70
        Me.Label30.Text = "Signature or Left / Right hand thumb impression" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      " & _
            "         of the member"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(15, 1608)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 15)
        Me.Label29.TabIndex = 69
        Me.Label29.Text = "Encl.:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(15, 1576)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 15)
        Me.Label28.TabIndex = 68
        Me.Label28.Text = "Designation and seal "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 1543)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 15)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "Date:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(15, 1518)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(258, 15)
        Me.Label26.TabIndex = 66
        Me.Label26.Text = "Signature of the employer or authorised officer"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(65, 1468)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(313, 15)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "The applicant has Signed / thumb impressed before me."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(65, 1451)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(498, 15)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "Certified that the above contributions have been included in the regulr monthly r" & _
            "emittences."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(142, 1425)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(484, 15)
        Me.Label23.TabIndex = 63
        Me.Label23.Text = "Information to be furnished by the Employer if the claim Form is attested by the " & _
            "employer"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(353, 1382)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(318, 30)
        Me.Label22.TabIndex = 62
        Me.Label22.Text = "Signature of the employer or other Authorised Officer and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                 Stamp" & _
            " of the factory / Establishment"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.sprForm10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(11, 1192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(660, 144)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Form No. 10"
        '
        'sprForm10
        '
        Me.sprForm10.About = "3.0.2004.2005"
        Me.sprForm10.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, "
        Me.sprForm10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprForm10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprForm10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprForm10.Location = New System.Drawing.Point(6, 19)
        Me.sprForm10.Name = "sprForm10"
        Me.sprForm10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprForm10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprForm10_Sheet1})
        Me.sprForm10.Size = New System.Drawing.Size(648, 109)
        Me.sprForm10.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprForm10.TextTipAppearance = TipAppearance1
        Me.sprForm10.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprForm10_Sheet1.Reset()
        Me.sprForm10_Sheet1.SheetName = "Sheet1"
        Me.sprForm10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprForm10_Sheet1.ColumnCount = 6
        Me.sprForm10_Sheet1.RowCount = 1
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "A/c No."
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of the employee "
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's name (or husband's name in case of married women)"
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of leaving Service"
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Reason of leavng Service"
        Me.sprForm10_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Remarks"
        Me.sprForm10_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm10_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprForm10_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprForm10_Sheet1.ColumnHeader.Rows.Get(0).Height = 68.0!
        Me.sprForm10_Sheet1.Columns.Get(0).Label = "A/c No."
        Me.sprForm10_Sheet1.Columns.Get(0).Width = 119.0!
        Me.sprForm10_Sheet1.Columns.Get(1).Label = "Name of the employee "
        Me.sprForm10_Sheet1.Columns.Get(1).Width = 189.0!
        Me.sprForm10_Sheet1.Columns.Get(2).Label = "Father's name (or husband's name in case of married women)"
        Me.sprForm10_Sheet1.Columns.Get(2).Width = 177.0!
        Me.sprForm10_Sheet1.Columns.Get(3).Label = "Date of leaving Service"
        Me.sprForm10_Sheet1.Columns.Get(3).Width = 104.0!
        Me.sprForm10_Sheet1.Columns.Get(4).Label = "Reason of leavng Service"
        Me.sprForm10_Sheet1.Columns.Get(4).Width = 160.0!
        Me.sprForm10_Sheet1.Columns.Get(5).Label = "Remarks"
        Me.sprForm10_Sheet1.Columns.Get(5).Width = 173.0!
        Me.sprForm10_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprForm10_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm10_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprForm10_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprForm10_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprForm10_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm10_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprForm10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sprForm5)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(11, 1046)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(660, 144)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Form No. 5"
        '
        'sprForm5
        '
        Me.sprForm5.About = "3.0.2004.2005"
        Me.sprForm5.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, "
        Me.sprForm5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprForm5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprForm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprForm5.Location = New System.Drawing.Point(6, 19)
        Me.sprForm5.Name = "sprForm5"
        Me.sprForm5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprForm5.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprForm5_Sheet1})
        Me.sprForm5.Size = New System.Drawing.Size(648, 109)
        Me.sprForm5.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprForm5.TextTipAppearance = TipAppearance2
        Me.sprForm5.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprForm5_Sheet1.Reset()
        Me.sprForm5_Sheet1.SheetName = "Sheet1"
        Me.sprForm5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprForm5_Sheet1.ColumnCount = 9
        Me.sprForm5_Sheet1.RowCount = 1
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "A/c No."
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of the employee "
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's name (or husband's name in case of married women)"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Birth"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Age"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Sex"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of eligibility for new member / date of joining the Estt. in case of old memb" & _
            "er"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total period of previous service (excluding period of breaks ) as on the date of jo" & _
            "ing fund"
        Me.sprForm5_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Remarks Previous A/c No. and particulars of Previous employer any (if so whether he " & _
            "is a member of family Pension Fund also)"
        Me.sprForm5_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm5_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprForm5_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprForm5_Sheet1.ColumnHeader.Rows.Get(0).Height = 68.0!
        Me.sprForm5_Sheet1.Columns.Get(0).Label = "A/c No."
        Me.sprForm5_Sheet1.Columns.Get(0).Width = 119.0!
        Me.sprForm5_Sheet1.Columns.Get(1).Label = "Name of the employee "
        Me.sprForm5_Sheet1.Columns.Get(1).Width = 189.0!
        Me.sprForm5_Sheet1.Columns.Get(2).Label = "Father's name (or husband's name in case of married women)"
        Me.sprForm5_Sheet1.Columns.Get(2).Width = 177.0!
        Me.sprForm5_Sheet1.Columns.Get(3).Label = "Date of Birth"
        Me.sprForm5_Sheet1.Columns.Get(3).Width = 77.0!
        Me.sprForm5_Sheet1.Columns.Get(4).Label = "Age"
        Me.sprForm5_Sheet1.Columns.Get(4).Width = 82.0!
        Picture2.Style = FarPoint.Win.RenderStyle.Center
        Picture2.TransparencyColor = System.Drawing.Color.Empty
        Picture2.TransparencyTolerance = 0
        ComboBoxCellType1.BackgroundImage = Picture2
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Female", "Male"}
        Me.sprForm5_Sheet1.Columns.Get(5).CellType = ComboBoxCellType1
        Me.sprForm5_Sheet1.Columns.Get(5).Label = "Sex"
        Me.sprForm5_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprForm5_Sheet1.Columns.Get(6).Label = "Date of eligibility for new member / date of joining the Estt. in case of old memb" & _
            "er"
        Me.sprForm5_Sheet1.Columns.Get(6).Width = 153.0!
        Me.sprForm5_Sheet1.Columns.Get(7).Label = "Total period of previous service (excluding period of breaks ) as on the date of jo" & _
            "ing fund"
        Me.sprForm5_Sheet1.Columns.Get(7).Width = 157.0!
        Me.sprForm5_Sheet1.Columns.Get(8).Label = "Remarks Previous A/c No. and particulars of Previous employer any (if so whether he " & _
            "is a member of family Pension Fund also)"
        Me.sprForm5_Sheet1.Columns.Get(8).Width = 173.0!
        Me.sprForm5_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprForm5_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm5_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprForm5_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprForm5_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprForm5_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprForm5_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprForm5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(596, 2792)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 59
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'grpContribution
        '
        Me.grpContribution.Controls.Add(Me.sprContribution)
        Me.grpContribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContribution.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpContribution.Location = New System.Drawing.Point(11, 637)
        Me.grpContribution.Name = "grpContribution"
        Me.grpContribution.Size = New System.Drawing.Size(660, 408)
        Me.grpContribution.TabIndex = 58
        Me.grpContribution.TabStop = False
        Me.grpContribution.Text = "Contribution for the Current FY "
        '
        'sprContribution
        '
        Me.sprContribution.About = "3.0.2004.2005"
        Me.sprContribution.AccessibleDescription = "sprContribution, Sheet1, Row 0, Column 0, Apr"
        Me.sprContribution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprContribution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprContribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprContribution.Location = New System.Drawing.Point(6, 19)
        Me.sprContribution.Name = "sprContribution"
        Me.sprContribution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprContribution.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprContribution_Sheet1})
        Me.sprContribution.Size = New System.Drawing.Size(648, 378)
        Me.sprContribution.TabIndex = 0
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprContribution.TextTipAppearance = TipAppearance3
        Me.sprContribution.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprContribution_Sheet1.Reset()
        Me.sprContribution_Sheet1.SheetName = "Sheet1"
        Me.sprContribution_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprContribution_Sheet1.ColumnCount = 8
        Me.sprContribution_Sheet1.ColumnHeader.RowCount = 4
        Me.sprContribution_Sheet1.RowCount = 13
        Me.sprContribution_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(0, 0).Value = "Apr"
        Me.sprContribution_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(1, 0).Value = "May"
        Me.sprContribution_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(2, 0).Value = "Jun"
        Me.sprContribution_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(3, 0).Value = "Jul"
        Me.sprContribution_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(4, 0).Value = "Aug"
        Me.sprContribution_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(5, 0).Value = "Sep"
        Me.sprContribution_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(6, 0).Value = "Oct"
        Me.sprContribution_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(7, 0).Value = "Nov"
        Me.sprContribution_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(8, 0).Value = "Dec"
        Me.sprContribution_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(9, 0).Value = "Jan"
        Me.sprContribution_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(10, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(10, 0).Value = "Feb"
        Me.sprContribution_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(11, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(11, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(11, 0).Value = "Mar"
        Me.sprContribution_Sheet1.Cells.Get(11, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(12, 0).ForeColor = System.Drawing.Color.DarkBlue
        Me.sprContribution_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(12, 0).Value = "Total"
        Me.sprContribution_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(12, 1).Border = ComplexBorder6
        Me.sprContribution_Sheet1.Cells.Get(12, 1).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 2).Border = ComplexBorder7
        Me.sprContribution_Sheet1.Cells.Get(12, 2).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 3).Border = ComplexBorder8
        Me.sprContribution_Sheet1.Cells.Get(12, 3).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 4).Border = ComplexBorder9
        Me.sprContribution_Sheet1.Cells.Get(12, 4).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 5).Border = ComplexBorder10
        Me.sprContribution_Sheet1.Cells.Get(12, 5).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 6).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.Cells.Get(12, 7).ForeColor = System.Drawing.Color.Maroon
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 8
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "CONTRIBUTION"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 0).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Month"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 1).ColumnSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Worker's Share"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 3).ColumnSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Employer's Share"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Ref. of Adv."
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "No. of days / period of non-contributing service (if any)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 7).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Remarks"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "Amount of Wages"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "EPF"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "EPF difference between 10% & 8.1/3% (if any)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Pension Fund Contribution"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 0).Value = "1"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 1).Value = "2"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 2).Value = "3"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 3).Value = "4a"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 4).Value = "4b"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 5).Value = "5"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 6).Value = "6"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 7).Value = "7"
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(1).Height = 19.0!
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(2).Height = 62.0!
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(3).Height = 17.0!
        Me.sprContribution_Sheet1.Columns.Get(0).Label = "1"
        Me.sprContribution_Sheet1.Columns.Get(0).Width = 50.0!
        NumberCellType1.DecimalPlaces = 1
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprContribution_Sheet1.Columns.Get(1).Label = "2"
        Me.sprContribution_Sheet1.Columns.Get(1).Width = 79.0!
        NumberCellType2.DecimalPlaces = 1
        NumberCellType2.MaximumValue = 10000000.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprContribution_Sheet1.Columns.Get(2).Label = "3"
        Me.sprContribution_Sheet1.Columns.Get(2).Width = 79.0!
        NumberCellType3.DecimalPlaces = 1
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprContribution_Sheet1.Columns.Get(3).Label = "4a"
        Me.sprContribution_Sheet1.Columns.Get(3).Width = 91.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.sprContribution_Sheet1.Columns.Get(4).Label = "4b"
        Me.sprContribution_Sheet1.Columns.Get(4).Width = 79.0!
        Me.sprContribution_Sheet1.Columns.Get(5).Label = "5"
        Me.sprContribution_Sheet1.Columns.Get(5).Width = 49.0!
        Me.sprContribution_Sheet1.Columns.Get(6).Label = "6"
        Me.sprContribution_Sheet1.Columns.Get(6).Width = 98.0!
        Me.sprContribution_Sheet1.Columns.Get(7).CellType = TextCellType1
        Me.sprContribution_Sheet1.Columns.Get(7).Label = "7"
        Me.sprContribution_Sheet1.Columns.Get(7).Width = 97.0!
        Me.sprContribution_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprContribution_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprContribution_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprContribution_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprContribution_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtBranchAddr3
        '
        Me.txtBranchAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchAddr3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchAddr3.Location = New System.Drawing.Point(243, 601)
        Me.txtBranchAddr3.Name = "txtBranchAddr3"
        Me.txtBranchAddr3.Size = New System.Drawing.Size(380, 20)
        Me.txtBranchAddr3.TabIndex = 57
        '
        'txtBranchAddr2
        '
        Me.txtBranchAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchAddr2.Location = New System.Drawing.Point(243, 580)
        Me.txtBranchAddr2.Name = "txtBranchAddr2"
        Me.txtBranchAddr2.Size = New System.Drawing.Size(380, 20)
        Me.txtBranchAddr2.TabIndex = 56
        '
        'txtBranchAddr1
        '
        Me.txtBranchAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchAddr1.Location = New System.Drawing.Point(243, 559)
        Me.txtBranchAddr1.Name = "txtBranchAddr1"
        Me.txtBranchAddr1.Size = New System.Drawing.Size(380, 20)
        Me.txtBranchAddr1.TabIndex = 55
        '
        'txtSBAccountNO
        '
        Me.txtSBAccountNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSBAccountNO.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSBAccountNO.Location = New System.Drawing.Point(192, 489)
        Me.txtSBAccountNO.Name = "txtSBAccountNO"
        Me.txtSBAccountNO.Size = New System.Drawing.Size(143, 20)
        Me.txtSBAccountNO.TabIndex = 52
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(86, 559)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(154, 15)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "Full address of the branch :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(85, 531)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 15)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Branch"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(80, 445)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(475, 30)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "(b)   By account payee cheque to be sent direct to bank for credit to my S.B. A/c" & _
            " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       (Schedule Bank / P.O.) under intimation to me (Advance" & _
            " stamped furnished below)"
        '
        'chkAccountPayee
        '
        Me.chkAccountPayee.AutoSize = True
        Me.chkAccountPayee.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.chkAccountPayee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAccountPayee.Location = New System.Drawing.Point(62, 445)
        Me.chkAccountPayee.Name = "chkAccountPayee"
        Me.chkAccountPayee.Size = New System.Drawing.Size(12, 11)
        Me.chkAccountPayee.TabIndex = 48
        Me.chkAccountPayee.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(86, 489)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "S. B. Account No."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(86, 511)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 15)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Name of Bank"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(80, 424)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(423, 15)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "(a)   By postal money order at my cost to the address given against item No. 7"
        '
        'chkMO
        '
        Me.chkMO.AutoSize = True
        Me.chkMO.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.chkMO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMO.Location = New System.Drawing.Point(62, 428)
        Me.chkMO.Name = "chkMO"
        Me.chkMO.Size = New System.Drawing.Size(12, 11)
        Me.chkMO.TabIndex = 44
        Me.chkMO.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 396)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 15)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "8 . Mode Of Remittance"
        '
        'txtPostalPIN
        '
        Me.txtPostalPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalPIN.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalPIN.Location = New System.Drawing.Point(192, 362)
        Me.txtPostalPIN.Name = "txtPostalPIN"
        Me.txtPostalPIN.Size = New System.Drawing.Size(143, 20)
        Me.txtPostalPIN.TabIndex = 39
        '
        'txtPostalAddr3
        '
        Me.txtPostalAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalAddr3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalAddr3.Location = New System.Drawing.Point(192, 341)
        Me.txtPostalAddr3.Name = "txtPostalAddr3"
        Me.txtPostalAddr3.Size = New System.Drawing.Size(434, 20)
        Me.txtPostalAddr3.TabIndex = 38
        '
        'txtPostalAddr2
        '
        Me.txtPostalAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalAddr2.Location = New System.Drawing.Point(192, 320)
        Me.txtPostalAddr2.Name = "txtPostalAddr2"
        Me.txtPostalAddr2.Size = New System.Drawing.Size(434, 20)
        Me.txtPostalAddr2.TabIndex = 37
        '
        'txtPostalAddr1
        '
        Me.txtPostalAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalAddr1.Location = New System.Drawing.Point(192, 298)
        Me.txtPostalAddr1.Name = "txtPostalAddr1"
        Me.txtPostalAddr1.Size = New System.Drawing.Size(434, 20)
        Me.txtPostalAddr1.TabIndex = 36
        '
        'txtAddrFatherName
        '
        Me.txtAddrFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddrFatherName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddrFatherName.Location = New System.Drawing.Point(192, 277)
        Me.txtAddrFatherName.Name = "txtAddrFatherName"
        Me.txtAddrFatherName.Size = New System.Drawing.Size(434, 20)
        Me.txtAddrFatherName.TabIndex = 35
        '
        'txtAddName
        '
        Me.txtAddName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddName.Location = New System.Drawing.Point(192, 256)
        Me.txtAddName.Name = "txtAddName"
        Me.txtAddName.Size = New System.Drawing.Size(434, 20)
        Me.txtAddName.TabIndex = 34
        '
        'txtReasonForLeaving
        '
        Me.txtReasonForLeaving.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReasonForLeaving.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReasonForLeaving.Location = New System.Drawing.Point(310, 203)
        Me.txtReasonForLeaving.Name = "txtReasonForLeaving"
        Me.txtReasonForLeaving.Size = New System.Drawing.Size(316, 20)
        Me.txtReasonForLeaving.TabIndex = 33
        '
        'txtLeavingDate
        '
        Me.txtLeavingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeavingDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeavingDate.Location = New System.Drawing.Point(310, 177)
        Me.txtLeavingDate.Name = "txtLeavingDate"
        Me.txtLeavingDate.Size = New System.Drawing.Size(316, 20)
        Me.txtLeavingDate.TabIndex = 32
        '
        'txtPfAccountNo
        '
        Me.txtPfAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPfAccountNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPfAccountNo.Location = New System.Drawing.Point(310, 150)
        Me.txtPfAccountNo.Name = "txtPfAccountNo"
        Me.txtPfAccountNo.Size = New System.Drawing.Size(316, 20)
        Me.txtPfAccountNo.TabIndex = 31
        '
        'txtEsttAddr2
        '
        Me.txtEsttAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr2.Location = New System.Drawing.Point(310, 124)
        Me.txtEsttAddr2.Name = "txtEsttAddr2"
        Me.txtEsttAddr2.Size = New System.Drawing.Size(316, 20)
        Me.txtEsttAddr2.TabIndex = 30
        '
        'txtEsttAddr1
        '
        Me.txtEsttAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr1.Location = New System.Drawing.Point(310, 102)
        Me.txtEsttAddr1.Name = "txtEsttAddr1"
        Me.txtEsttAddr1.Size = New System.Drawing.Size(316, 20)
        Me.txtEsttAddr1.TabIndex = 29
        '
        'txtEsttname
        '
        Me.txtEsttname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttname.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttname.Location = New System.Drawing.Point(310, 80)
        Me.txtEsttname.Name = "txtEsttname"
        Me.txtEsttname.Size = New System.Drawing.Size(316, 20)
        Me.txtEsttname.TabIndex = 28
        '
        'txtFathername
        '
        Me.txtFathername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFathername.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFathername.Location = New System.Drawing.Point(310, 37)
        Me.txtFathername.Name = "txtFathername"
        Me.txtFathername.Size = New System.Drawing.Size(316, 20)
        Me.txtFathername.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(159, 362)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 15)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Pin"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(95, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 15)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "S/o. / W/o. / D/o"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(85, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 15)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Shri./Smt./Kumari"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 15)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "7 . Full postal address"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 15)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "4 . P.F. Account No."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(145, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "5 . Date of leaving service"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(305, 30)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "3 . Name  and Address of the factory / Establishment in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      which the membe" & _
            "r was last employed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 15)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "6 . Reason for leaving service"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(237, 30)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "2 . Father's Name (or Husband's Name in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     case of married woment)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "1 . Name  of the member "
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(228, 38)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(171, 38)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 22
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(115, 38)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 21
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(59, 38)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 20
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(3, 38)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 67)
        Me.Panel2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(96, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(825, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Form to be used by a Major Member of the Employees Provident Funds Scheme , 1952 " & _
            "for claiming the Employees' Provident Funds Dues (para 72(5))"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(263, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The Employees' Provident Funds Scheme, 1952"
        '
        'frmPfWithdrawalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 613)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPfWithdrawalForm"
        Me.Text = "Withdrawal Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.grpAdvancedStamp.ResumeLayout(False)
        Me.grpAdvancedStamp.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.sprForm10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprForm10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.sprForm5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprForm5_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpContribution.ResumeLayout(False)
        CType(Me.sprContribution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprContribution_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
