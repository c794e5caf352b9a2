Partial Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChallanForEmployeePF))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.mskpart2ChqDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPart2ChqNo = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtPart2BankName = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtpart2BSRCode = New System.Windows.Forms.TextBox()
        Me.txtPart2BranchName = New System.Windows.Forms.TextBox()
        Me.mskPart2RealisationDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskPArt2PresentaionDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPart2AmountReceived = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtPart2DepositerName = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtpart2Addr2 = New System.Windows.Forms.TextBox()
        Me.txtpart2Addr1 = New System.Windows.Forms.TextBox()
        Me.txtpart2Establishmentname = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtPart2AmountInRs = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtEEr6 = New System.Windows.Forms.TextBox()
        Me.txtESS3 = New System.Windows.Forms.TextBox()
        Me.txtPart2Total6 = New System.Windows.Forms.TextBox()
        Me.txtIntOnSec2 = New System.Windows.Forms.TextBox()
        Me.txtpart2Total5 = New System.Windows.Forms.TextBox()
        Me.txtEER5 = New System.Windows.Forms.TextBox()
        Me.txtPart2Total4 = New System.Windows.Forms.TextBox()
        Me.txtEER4 = New System.Windows.Forms.TextBox()
        Me.txtPart2Total3 = New System.Windows.Forms.TextBox()
        Me.txtESS2 = New System.Windows.Forms.TextBox()
        Me.txtEER3 = New System.Windows.Forms.TextBox()
        Me.txtPart2Total2 = New System.Windows.Forms.TextBox()
        Me.txtPart2Total1 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtIntOnSecu1 = New System.Windows.Forms.TextBox()
        Me.txtEER2 = New System.Windows.Forms.TextBox()
        Me.txtESS1 = New System.Windows.Forms.TextBox()
        Me.txtEER1 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtPart2AmtInRs = New System.Windows.Forms.TextBox()
        Me.txtpart2Total = New System.Windows.Forms.TextBox()
        Me.txtTatalPart2 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtInterestTotal = New System.Windows.Forms.TextBox()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.txtInterest22 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtInterest21 = New System.Windows.Forms.TextBox()
        Me.txtInterest10 = New System.Windows.Forms.TextBox()
        Me.txtInterest2 = New System.Windows.Forms.TextBox()
        Me.txtInterest1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.mskPart1ChqDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPart1ChqNo = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtpart1BankName = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtPart1BSRCode = New System.Windows.Forms.TextBox()
        Me.optCash = New System.Windows.Forms.RadioButton()
        Me.txtpart1Branchname = New System.Windows.Forms.TextBox()
        Me.optCheque = New System.Windows.Forms.RadioButton()
        Me.mskPart1RealisationDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskPart1Presentationdate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPart1AmountReceived = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtPart1DepositerName = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPart1Addr2 = New System.Windows.Forms.TextBox()
        Me.txtPart1Addr1 = New System.Windows.Forms.TextBox()
        Me.txtPart1Establishmentname = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtPart1AmountInRs = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtEmpoyerContShare4 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeContShare3 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total6 = New System.Windows.Forms.TextBox()
        Me.txtMiscPay6 = New System.Windows.Forms.TextBox()
        Me.txtPenalDamages6 = New System.Windows.Forms.TextBox()
        Me.txtINSP3 = New System.Windows.Forms.TextBox()
        Me.txtADM3 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total5 = New System.Windows.Forms.TextBox()
        Me.txtMiscPay5 = New System.Windows.Forms.TextBox()
        Me.txtPenalDamages5 = New System.Windows.Forms.TextBox()
        Me.txtINSP2 = New System.Windows.Forms.TextBox()
        Me.txtADM2 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total4 = New System.Windows.Forms.TextBox()
        Me.txtMiscPay4 = New System.Windows.Forms.TextBox()
        Me.txtpenalDamages4 = New System.Windows.Forms.TextBox()
        Me.txtEmployerContShare3 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total3 = New System.Windows.Forms.TextBox()
        Me.txtMiscPay3 = New System.Windows.Forms.TextBox()
        Me.txtPenalDamages3 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeContShare2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerContShare2 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total2 = New System.Windows.Forms.TextBox()
        Me.txtMiscPay2 = New System.Windows.Forms.TextBox()
        Me.txtpart1Total1 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtMiscPaY1 = New System.Windows.Forms.TextBox()
        Me.txtPenalDameges2 = New System.Windows.Forms.TextBox()
        Me.txtPenalDamages1 = New System.Windows.Forms.TextBox()
        Me.txtINSP1 = New System.Windows.Forms.TextBox()
        Me.txtADM1 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeContShare1 = New System.Windows.Forms.TextBox()
        Me.txtEmployerContShare1 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTotalPart1 = New System.Windows.Forms.TextBox()
        Me.txtPart1Total = New System.Windows.Forms.TextBox()
        Me.txtTotalWagesAc21 = New System.Windows.Forms.TextBox()
        Me.txtTotalWagesAc10 = New System.Windows.Forms.TextBox()
        Me.txtTotalWagesAC1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTotalSubscriberAc21 = New System.Windows.Forms.TextBox()
        Me.txtTotalSubscriberAc10 = New System.Windows.Forms.TextBox()
        Me.txtTotalSubscriberAC1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mskDateOfPayment = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEmployerShareYear2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerShareYear1 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeShareYear2 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeShareYear1 = New System.Windows.Forms.TextBox()
        Me.txtEmployerShareMonth2 = New System.Windows.Forms.TextBox()
        Me.txtEMployerShareMonth1 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeShareMonth2 = New System.Windows.Forms.TextBox()
        Me.txtEmployeeShareMonth1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAccountGroupNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEstablishmentCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chklstBranchList = New System.Windows.Forms.CheckedListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtChallanBranch = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblDeductorname = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmdClose1 = New System.Windows.Forms.Button()
        Me.cmdPrint1 = New System.Windows.Forms.Button()
        Me.cmdPreview1 = New System.Windows.Forms.Button()
        Me.cmdSave1 = New System.Windows.Forms.Button()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboAY = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox()
        Me.cboRegistrationNo = New System.Windows.Forms.ComboBox()
        Me.chkRegistrationNoWise = New System.Windows.Forms.CheckBox()
        Me.chkStateWise = New System.Windows.Forms.CheckBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFromComputation = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(790, 629)
        Me.Panel2.TabIndex = 95
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.Label76)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Location = New System.Drawing.Point(2, 713)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(788, 487)
        Me.Panel3.TabIndex = 3
        Me.Panel3.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label71)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.Label72)
        Me.GroupBox4.Controls.Add(Me.Label74)
        Me.GroupBox4.Controls.Add(Me.Label75)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Controls.Add(Me.Label73)
        Me.GroupBox4.Controls.Add(Me.mskpart2ChqDate)
        Me.GroupBox4.Controls.Add(Me.txtPart2ChqNo)
        Me.GroupBox4.Controls.Add(Me.Label77)
        Me.GroupBox4.Controls.Add(Me.Label78)
        Me.GroupBox4.Controls.Add(Me.txtPart2BankName)
        Me.GroupBox4.Controls.Add(Me.Label79)
        Me.GroupBox4.Controls.Add(Me.Label80)
        Me.GroupBox4.Controls.Add(Me.txtpart2BSRCode)
        Me.GroupBox4.Controls.Add(Me.txtPart2BranchName)
        Me.GroupBox4.Controls.Add(Me.mskPart2RealisationDate)
        Me.GroupBox4.Controls.Add(Me.mskPArt2PresentaionDate)
        Me.GroupBox4.Controls.Add(Me.txtPart2AmountReceived)
        Me.GroupBox4.Controls.Add(Me.Label81)
        Me.GroupBox4.Controls.Add(Me.Label82)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.Label84)
        Me.GroupBox4.Controls.Add(Me.Label85)
        Me.GroupBox4.Controls.Add(Me.Label86)
        Me.GroupBox4.Controls.Add(Me.Label87)
        Me.GroupBox4.Controls.Add(Me.txtPart2DepositerName)
        Me.GroupBox4.Controls.Add(Me.Label88)
        Me.GroupBox4.Controls.Add(Me.Label89)
        Me.GroupBox4.Controls.Add(Me.txtpart2Addr2)
        Me.GroupBox4.Controls.Add(Me.txtpart2Addr1)
        Me.GroupBox4.Controls.Add(Me.txtpart2Establishmentname)
        Me.GroupBox4.Controls.Add(Me.Label90)
        Me.GroupBox4.Controls.Add(Me.Label91)
        Me.GroupBox4.Controls.Add(Me.txtPart2AmountInRs)
        Me.GroupBox4.Controls.Add(Me.Label92)
        Me.GroupBox4.Controls.Add(Me.txtEEr6)
        Me.GroupBox4.Controls.Add(Me.txtESS3)
        Me.GroupBox4.Controls.Add(Me.txtPart2Total6)
        Me.GroupBox4.Controls.Add(Me.txtIntOnSec2)
        Me.GroupBox4.Controls.Add(Me.txtpart2Total5)
        Me.GroupBox4.Controls.Add(Me.txtEER5)
        Me.GroupBox4.Controls.Add(Me.txtPart2Total4)
        Me.GroupBox4.Controls.Add(Me.txtEER4)
        Me.GroupBox4.Controls.Add(Me.txtPart2Total3)
        Me.GroupBox4.Controls.Add(Me.txtESS2)
        Me.GroupBox4.Controls.Add(Me.txtEER3)
        Me.GroupBox4.Controls.Add(Me.txtPart2Total2)
        Me.GroupBox4.Controls.Add(Me.txtPart2Total1)
        Me.GroupBox4.Controls.Add(Me.Label93)
        Me.GroupBox4.Controls.Add(Me.txtIntOnSecu1)
        Me.GroupBox4.Controls.Add(Me.txtEER2)
        Me.GroupBox4.Controls.Add(Me.txtESS1)
        Me.GroupBox4.Controls.Add(Me.txtEER1)
        Me.GroupBox4.Controls.Add(Me.Label95)
        Me.GroupBox4.Controls.Add(Me.Label98)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(1, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(787, 465)
        Me.GroupBox4.TabIndex = 616
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PART - 01"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(665, 31)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(47, 13)
        Me.Label62.TabIndex = 630
        Me.Label62.Text = "TOTAL"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(564, 48)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(84, 15)
        Me.Label64.TabIndex = 629
        Me.Label64.Text = "11172272193"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(569, 29)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(73, 13)
        Me.Label69.TabIndex = 628
        Me.Label69.Text = "A/C NO. 22"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(477, 48)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(84, 15)
        Me.Label65.TabIndex = 627
        Me.Label65.Text = "11172272182"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(482, 31)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(67, 13)
        Me.Label70.TabIndex = 626
        Me.Label70.Text = "A/C No 21"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(380, 48)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(84, 15)
        Me.Label66.TabIndex = 625
        Me.Label66.Text = "11172255441"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(387, 31)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(71, 13)
        Me.Label71.TabIndex = 624
        Me.Label71.Text = "A/C No. 10"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(282, 48)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(84, 15)
        Me.Label67.TabIndex = 623
        Me.Label67.Text = "11172272171"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(292, 31)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(66, 13)
        Me.Label72.TabIndex = 622
        Me.Label72.Text = "A/C NO. 2"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(17, 48)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(49, 15)
        Me.Label74.TabIndex = 621
        Me.Label74.Text = "A/C NO."
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(17, 29)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(119, 15)
        Me.Label75.TabIndex = 620
        Me.Label75.Text = "S.No PARTICULARS"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(194, 46)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(84, 15)
        Me.Label68.TabIndex = 619
        Me.Label68.Text = "11172255430"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(204, 29)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(66, 13)
        Me.Label73.TabIndex = 618
        Me.Label73.Text = "A/C NO. 1"
        '
        'mskpart2ChqDate
        '
        Me.mskpart2ChqDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskpart2ChqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskpart2ChqDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mskpart2ChqDate.Location = New System.Drawing.Point(684, 408)
        Me.mskpart2ChqDate.Mask = "00/00/0000"
        Me.mskpart2ChqDate.Name = "mskpart2ChqDate"
        Me.mskpart2ChqDate.Size = New System.Drawing.Size(90, 20)
        Me.mskpart2ChqDate.TabIndex = 96
        Me.mskpart2ChqDate.ValidatingType = GetType(Date)
        '
        'txtPart2ChqNo
        '
        Me.txtPart2ChqNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2ChqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2ChqNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPart2ChqNo.Location = New System.Drawing.Point(486, 408)
        Me.txtPart2ChqNo.Name = "txtPart2ChqNo"
        Me.txtPart2ChqNo.Size = New System.Drawing.Size(137, 20)
        Me.txtPart2ChqNo.TabIndex = 95
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(629, 412)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(40, 13)
        Me.Label77.TabIndex = 617
        Me.Label77.Text = "DATE"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(397, 408)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(84, 13)
        Me.Label78.TabIndex = 616
        Me.Label78.Text = "CHEQUE NO."
        '
        'txtPart2BankName
        '
        Me.txtPart2BankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2BankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2BankName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPart2BankName.Location = New System.Drawing.Point(157, 405)
        Me.txtPart2BankName.Name = "txtPart2BankName"
        Me.txtPart2BankName.Size = New System.Drawing.Size(224, 20)
        Me.txtPart2BankName.TabIndex = 94
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(14, 408)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(132, 13)
        Me.Label79.TabIndex = 614
        Me.Label79.Text = "NAME  OF THE BANK"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(227, 371)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(206, 13)
        Me.Label80.TabIndex = 613
        Me.Label80.Text = "(TO BE FILLED IN BY EMPLOYER)"
        '
        'txtpart2BSRCode
        '
        Me.txtpart2BSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2BSRCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2BSRCode.Location = New System.Drawing.Point(629, 338)
        Me.txtpart2BSRCode.Name = "txtpart2BSRCode"
        Me.txtpart2BSRCode.Size = New System.Drawing.Size(117, 20)
        Me.txtpart2BSRCode.TabIndex = 93
        '
        'txtPart2BranchName
        '
        Me.txtPart2BranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2BranchName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2BranchName.Location = New System.Drawing.Point(630, 316)
        Me.txtPart2BranchName.Name = "txtPart2BranchName"
        Me.txtPart2BranchName.Size = New System.Drawing.Size(117, 20)
        Me.txtPart2BranchName.TabIndex = 92
        '
        'mskPart2RealisationDate
        '
        Me.mskPart2RealisationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPart2RealisationDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPart2RealisationDate.Location = New System.Drawing.Point(630, 293)
        Me.mskPart2RealisationDate.Mask = "00/00/0000"
        Me.mskPart2RealisationDate.Name = "mskPart2RealisationDate"
        Me.mskPart2RealisationDate.Size = New System.Drawing.Size(117, 20)
        Me.mskPart2RealisationDate.TabIndex = 91
        Me.mskPart2RealisationDate.ValidatingType = GetType(Date)
        '
        'mskPArt2PresentaionDate
        '
        Me.mskPArt2PresentaionDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPArt2PresentaionDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPArt2PresentaionDate.Location = New System.Drawing.Point(630, 271)
        Me.mskPArt2PresentaionDate.Mask = "00/00/0000"
        Me.mskPArt2PresentaionDate.Name = "mskPArt2PresentaionDate"
        Me.mskPArt2PresentaionDate.Size = New System.Drawing.Size(117, 20)
        Me.mskPArt2PresentaionDate.TabIndex = 90
        Me.mskPArt2PresentaionDate.ValidatingType = GetType(Date)
        '
        'txtPart2AmountReceived
        '
        Me.txtPart2AmountReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2AmountReceived.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2AmountReceived.Location = New System.Drawing.Point(630, 226)
        Me.txtPart2AmountReceived.Name = "txtPart2AmountReceived"
        Me.txtPart2AmountReceived.Size = New System.Drawing.Size(117, 20)
        Me.txtPart2AmountReceived.TabIndex = 89
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(485, 336)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(110, 16)
        Me.Label81.TabIndex = 607
        Me.Label81.Text = "Branch Code No."
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(486, 314)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(90, 16)
        Me.Label82.TabIndex = 606
        Me.Label82.Text = "Branch Name"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(486, 293)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(122, 16)
        Me.Label83.TabIndex = 605
        Me.Label83.Text = "Date of Realisation"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(486, 271)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(131, 16)
        Me.Label84.TabIndex = 604
        Me.Label84.Text = "Date Of Presentation"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(486, 251)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(124, 16)
        Me.Label85.TabIndex = 603
        Me.Label85.Text = "(For Cheques only )"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(486, 225)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(138, 16)
        Me.Label86.TabIndex = 602
        Me.Label86.Text = "Amount Received Rs."
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(487, 209)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(130, 16)
        Me.Label87.TabIndex = 601
        Me.Label87.Text = "(For Banks use only)"
        '
        'txtPart2DepositerName
        '
        Me.txtPart2DepositerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2DepositerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2DepositerName.Location = New System.Drawing.Point(161, 281)
        Me.txtPart2DepositerName.Name = "txtPart2DepositerName"
        Me.txtPart2DepositerName.Size = New System.Drawing.Size(323, 20)
        Me.txtPart2DepositerName.TabIndex = 88
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(21, 337)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(177, 13)
        Me.Label88.TabIndex = 599
        Me.Label88.Text = "SIGNATURE OF THE DEPOSITER"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(35, 283)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(120, 13)
        Me.Label89.TabIndex = 598
        Me.Label89.Text = "NAME OF DEPOSITER"
        '
        'txtpart2Addr2
        '
        Me.txtpart2Addr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2Addr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2Addr2.Location = New System.Drawing.Point(161, 258)
        Me.txtpart2Addr2.Name = "txtpart2Addr2"
        Me.txtpart2Addr2.Size = New System.Drawing.Size(323, 20)
        Me.txtpart2Addr2.TabIndex = 87
        '
        'txtpart2Addr1
        '
        Me.txtpart2Addr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2Addr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2Addr1.Location = New System.Drawing.Point(161, 235)
        Me.txtpart2Addr1.Name = "txtpart2Addr1"
        Me.txtpart2Addr1.Size = New System.Drawing.Size(323, 20)
        Me.txtpart2Addr1.TabIndex = 86
        '
        'txtpart2Establishmentname
        '
        Me.txtpart2Establishmentname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2Establishmentname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2Establishmentname.Location = New System.Drawing.Point(161, 213)
        Me.txtpart2Establishmentname.Name = "txtpart2Establishmentname"
        Me.txtpart2Establishmentname.Size = New System.Drawing.Size(323, 20)
        Me.txtpart2Establishmentname.TabIndex = 85
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(87, 240)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(59, 13)
        Me.Label90.TabIndex = 594
        Me.Label90.Text = "ADDRESS"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(5, 215)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(148, 13)
        Me.Label91.TabIndex = 593
        Me.Label91.Text = "NAME OF ESTABLISHMENT"
        '
        'txtPart2AmountInRs
        '
        Me.txtPart2AmountInRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2AmountInRs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2AmountInRs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPart2AmountInRs.Location = New System.Drawing.Point(161, 187)
        Me.txtPart2AmountInRs.Name = "txtPart2AmountInRs"
        Me.txtPart2AmountInRs.Size = New System.Drawing.Size(582, 20)
        Me.txtPart2AmountInRs.TabIndex = 84
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(51, 187)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(112, 16)
        Me.Label92.TabIndex = 591
        Me.Label92.Text = "(Amount in words "
        '
        'txtEEr6
        '
        Me.txtEEr6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEEr6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEEr6.Location = New System.Drawing.Point(652, 77)
        Me.txtEEr6.Name = "txtEEr6"
        Me.txtEEr6.Size = New System.Drawing.Size(90, 20)
        Me.txtEEr6.TabIndex = 72
        Me.txtEEr6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtESS3
        '
        Me.txtESS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESS3.Location = New System.Drawing.Point(652, 99)
        Me.txtESS3.Name = "txtESS3"
        Me.txtESS3.Size = New System.Drawing.Size(90, 20)
        Me.txtESS3.TabIndex = 75
        Me.txtESS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart2Total6
        '
        Me.txtPart2Total6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2Total6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2Total6.Location = New System.Drawing.Point(652, 152)
        Me.txtPart2Total6.Name = "txtPart2Total6"
        Me.txtPart2Total6.Size = New System.Drawing.Size(90, 20)
        Me.txtPart2Total6.TabIndex = 83
        Me.txtPart2Total6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIntOnSec2
        '
        Me.txtIntOnSec2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIntOnSec2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntOnSec2.Location = New System.Drawing.Point(652, 124)
        Me.txtIntOnSec2.Name = "txtIntOnSec2"
        Me.txtIntOnSec2.Size = New System.Drawing.Size(90, 20)
        Me.txtIntOnSec2.TabIndex = 77
        Me.txtIntOnSec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpart2Total5
        '
        Me.txtpart2Total5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2Total5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2Total5.Location = New System.Drawing.Point(561, 153)
        Me.txtpart2Total5.Name = "txtpart2Total5"
        Me.txtpart2Total5.Size = New System.Drawing.Size(90, 20)
        Me.txtpart2Total5.TabIndex = 82
        Me.txtpart2Total5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEER5
        '
        Me.txtEER5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEER5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEER5.Location = New System.Drawing.Point(561, 78)
        Me.txtEER5.Name = "txtEER5"
        Me.txtEER5.Size = New System.Drawing.Size(90, 20)
        Me.txtEER5.TabIndex = 71
        Me.txtEER5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart2Total4
        '
        Me.txtPart2Total4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2Total4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2Total4.Location = New System.Drawing.Point(469, 153)
        Me.txtPart2Total4.Name = "txtPart2Total4"
        Me.txtPart2Total4.Size = New System.Drawing.Size(90, 20)
        Me.txtPart2Total4.TabIndex = 81
        Me.txtPart2Total4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEER4
        '
        Me.txtEER4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEER4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEER4.Location = New System.Drawing.Point(470, 78)
        Me.txtEER4.Name = "txtEER4"
        Me.txtEER4.Size = New System.Drawing.Size(90, 20)
        Me.txtEER4.TabIndex = 70
        Me.txtEER4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart2Total3
        '
        Me.txtPart2Total3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2Total3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2Total3.Location = New System.Drawing.Point(378, 153)
        Me.txtPart2Total3.Name = "txtPart2Total3"
        Me.txtPart2Total3.Size = New System.Drawing.Size(90, 20)
        Me.txtPart2Total3.TabIndex = 80
        Me.txtPart2Total3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtESS2
        '
        Me.txtESS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESS2.Location = New System.Drawing.Point(378, 100)
        Me.txtESS2.Name = "txtESS2"
        Me.txtESS2.Size = New System.Drawing.Size(90, 20)
        Me.txtESS2.TabIndex = 74
        Me.txtESS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEER3
        '
        Me.txtEER3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEER3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEER3.Location = New System.Drawing.Point(378, 78)
        Me.txtEER3.Name = "txtEER3"
        Me.txtEER3.Size = New System.Drawing.Size(90, 20)
        Me.txtEER3.TabIndex = 69
        Me.txtEER3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart2Total2
        '
        Me.txtPart2Total2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2Total2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2Total2.Location = New System.Drawing.Point(286, 153)
        Me.txtPart2Total2.Name = "txtPart2Total2"
        Me.txtPart2Total2.Size = New System.Drawing.Size(90, 20)
        Me.txtPart2Total2.TabIndex = 79
        Me.txtPart2Total2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart2Total1
        '
        Me.txtPart2Total1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2Total1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2Total1.Location = New System.Drawing.Point(195, 153)
        Me.txtPart2Total1.Name = "txtPart2Total1"
        Me.txtPart2Total1.Size = New System.Drawing.Size(90, 20)
        Me.txtPart2Total1.TabIndex = 78
        Me.txtPart2Total1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(142, 155)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(47, 13)
        Me.Label93.TabIndex = 565
        Me.Label93.Text = "TOTAL"
        '
        'txtIntOnSecu1
        '
        Me.txtIntOnSecu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIntOnSecu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntOnSecu1.Location = New System.Drawing.Point(195, 125)
        Me.txtIntOnSecu1.Name = "txtIntOnSecu1"
        Me.txtIntOnSecu1.Size = New System.Drawing.Size(90, 20)
        Me.txtIntOnSecu1.TabIndex = 76
        Me.txtIntOnSecu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEER2
        '
        Me.txtEER2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEER2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEER2.Location = New System.Drawing.Point(286, 78)
        Me.txtEER2.Name = "txtEER2"
        Me.txtEER2.Size = New System.Drawing.Size(90, 20)
        Me.txtEER2.TabIndex = 68
        Me.txtEER2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtESS1
        '
        Me.txtESS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESS1.Location = New System.Drawing.Point(195, 100)
        Me.txtESS1.Name = "txtESS1"
        Me.txtESS1.Size = New System.Drawing.Size(90, 20)
        Me.txtESS1.TabIndex = 73
        Me.txtESS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEER1
        '
        Me.txtEER1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEER1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEER1.Location = New System.Drawing.Point(195, 78)
        Me.txtEER1.Name = "txtEER1"
        Me.txtEER1.Size = New System.Drawing.Size(90, 20)
        Me.txtEER1.TabIndex = 67
        Me.txtEER1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(14, 130)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(126, 13)
        Me.Label95.TabIndex = 512
        Me.Label95.Text = "3. INT. ON SECURITIES"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(14, 105)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(171, 13)
        Me.Label98.TabIndex = 509
        Me.Label98.Text = "2. ESS' SHARE OF PAST ACCUM"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(14, 78)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(179, 13)
        Me.Label99.TabIndex = 508
        Me.Label99.Text = "1. EER'S SHARE OF PAST ACCUM"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(256, 7)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(341, 13)
        Me.Label76.TabIndex = 615
        Me.Label76.Text = "FOR USE IN RESPECT OF PAST ACCUMULATIONS ONLY"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtPart2AmtInRs)
        Me.GroupBox3.Controls.Add(Me.txtpart2Total)
        Me.GroupBox3.Controls.Add(Me.txtTatalPart2)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Location = New System.Drawing.Point(6, -1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(853, 10)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'txtPart2AmtInRs
        '
        Me.txtPart2AmtInRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart2AmtInRs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart2AmtInRs.Location = New System.Drawing.Point(643, 67)
        Me.txtPart2AmtInRs.Name = "txtPart2AmtInRs"
        Me.txtPart2AmtInRs.Size = New System.Drawing.Size(76, 20)
        Me.txtPart2AmtInRs.TabIndex = 66
        Me.txtPart2AmtInRs.Visible = False
        '
        'txtpart2Total
        '
        Me.txtpart2Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart2Total.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart2Total.Location = New System.Drawing.Point(622, 35)
        Me.txtpart2Total.Name = "txtpart2Total"
        Me.txtpart2Total.Size = New System.Drawing.Size(97, 20)
        Me.txtpart2Total.TabIndex = 65
        Me.txtpart2Total.Visible = False
        '
        'txtTatalPart2
        '
        Me.txtTatalPart2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTatalPart2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTatalPart2.Location = New System.Drawing.Point(127, 67)
        Me.txtTatalPart2.Name = "txtTatalPart2"
        Me.txtTatalPart2.Size = New System.Drawing.Size(70, 20)
        Me.txtTatalPart2.TabIndex = 573
        Me.txtTatalPart2.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(250, 67)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(126, 15)
        Me.Label63.TabIndex = 572
        Me.Label63.Text = "AMOUNT (In Rupees)"
        Me.Label63.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.txtInterestTotal)
        Me.GroupBox2.Controls.Add(Me.cboBranch)
        Me.GroupBox2.Controls.Add(Me.txtInterest22)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtInterest21)
        Me.GroupBox2.Controls.Add(Me.txtInterest10)
        Me.GroupBox2.Controls.Add(Me.txtInterest2)
        Me.GroupBox2.Controls.Add(Me.txtInterest1)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.mskPart1ChqDate)
        Me.GroupBox2.Controls.Add(Me.txtPart1ChqNo)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.txtpart1BankName)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.txtPart1BSRCode)
        Me.GroupBox2.Controls.Add(Me.optCash)
        Me.GroupBox2.Controls.Add(Me.txtpart1Branchname)
        Me.GroupBox2.Controls.Add(Me.optCheque)
        Me.GroupBox2.Controls.Add(Me.mskPart1RealisationDate)
        Me.GroupBox2.Controls.Add(Me.mskPart1Presentationdate)
        Me.GroupBox2.Controls.Add(Me.txtPart1AmountReceived)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.txtPart1DepositerName)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.txtPart1Addr2)
        Me.GroupBox2.Controls.Add(Me.txtPart1Addr1)
        Me.GroupBox2.Controls.Add(Me.txtPart1Establishmentname)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.txtPart1AmountInRs)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.txtEmpoyerContShare4)
        Me.GroupBox2.Controls.Add(Me.txtEmployeeContShare3)
        Me.GroupBox2.Controls.Add(Me.txtPart1Total6)
        Me.GroupBox2.Controls.Add(Me.txtMiscPay6)
        Me.GroupBox2.Controls.Add(Me.txtPenalDamages6)
        Me.GroupBox2.Controls.Add(Me.txtINSP3)
        Me.GroupBox2.Controls.Add(Me.txtADM3)
        Me.GroupBox2.Controls.Add(Me.txtPart1Total5)
        Me.GroupBox2.Controls.Add(Me.txtMiscPay5)
        Me.GroupBox2.Controls.Add(Me.txtPenalDamages5)
        Me.GroupBox2.Controls.Add(Me.txtINSP2)
        Me.GroupBox2.Controls.Add(Me.txtADM2)
        Me.GroupBox2.Controls.Add(Me.txtPart1Total4)
        Me.GroupBox2.Controls.Add(Me.txtMiscPay4)
        Me.GroupBox2.Controls.Add(Me.txtpenalDamages4)
        Me.GroupBox2.Controls.Add(Me.txtEmployerContShare3)
        Me.GroupBox2.Controls.Add(Me.txtPart1Total3)
        Me.GroupBox2.Controls.Add(Me.txtMiscPay3)
        Me.GroupBox2.Controls.Add(Me.txtPenalDamages3)
        Me.GroupBox2.Controls.Add(Me.txtEmployeeContShare2)
        Me.GroupBox2.Controls.Add(Me.txtEmployerContShare2)
        Me.GroupBox2.Controls.Add(Me.txtPart1Total2)
        Me.GroupBox2.Controls.Add(Me.txtMiscPay2)
        Me.GroupBox2.Controls.Add(Me.txtpart1Total1)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txtMiscPaY1)
        Me.GroupBox2.Controls.Add(Me.txtPenalDameges2)
        Me.GroupBox2.Controls.Add(Me.txtPenalDamages1)
        Me.GroupBox2.Controls.Add(Me.txtINSP1)
        Me.GroupBox2.Controls.Add(Me.txtADM1)
        Me.GroupBox2.Controls.Add(Me.txtEmployeeContShare1)
        Me.GroupBox2.Controls.Add(Me.txtEmployerContShare1)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(3, 139)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(787, 460)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(105, 100)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(153, 20)
        Me.LinkLabel1.TabIndex = 580
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "EPF Contribution Rate"
        '
        'txtInterestTotal
        '
        Me.txtInterestTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterestTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestTotal.Location = New System.Drawing.Point(639, 171)
        Me.txtInterestTotal.Name = "txtInterestTotal"
        Me.txtInterestTotal.Size = New System.Drawing.Size(90, 20)
        Me.txtInterestTotal.TabIndex = 637
        Me.txtInterestTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(406, 119)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(121, 21)
        Me.cboBranch.TabIndex = 551
        Me.cboBranch.Visible = False
        '
        'txtInterest22
        '
        Me.txtInterest22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest22.Location = New System.Drawing.Point(548, 171)
        Me.txtInterest22.Name = "txtInterest22"
        Me.txtInterest22.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest22.TabIndex = 636
        Me.txtInterest22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(409, 93)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(93, 13)
        Me.Label36.TabIndex = 550
        Me.Label36.Text = "Challan Branch"
        Me.Label36.Visible = False
        '
        'txtInterest21
        '
        Me.txtInterest21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest21.Location = New System.Drawing.Point(457, 171)
        Me.txtInterest21.Name = "txtInterest21"
        Me.txtInterest21.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest21.TabIndex = 635
        Me.txtInterest21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterest10
        '
        Me.txtInterest10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest10.Location = New System.Drawing.Point(366, 171)
        Me.txtInterest10.Name = "txtInterest10"
        Me.txtInterest10.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest10.TabIndex = 634
        Me.txtInterest10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterest2
        '
        Me.txtInterest2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest2.Location = New System.Drawing.Point(275, 171)
        Me.txtInterest2.Name = "txtInterest2"
        Me.txtInterest2.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest2.TabIndex = 633
        Me.txtInterest2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterest1
        '
        Me.txtInterest1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest1.Location = New System.Drawing.Point(184, 171)
        Me.txtInterest1.Name = "txtInterest1"
        Me.txtInterest1.Size = New System.Drawing.Size(90, 20)
        Me.txtInterest1.TabIndex = 632
        Me.txtInterest1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(1, 170)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 13)
        Me.Label43.TabIndex = 631
        Me.Label43.Text = "6. 7Q INTEREST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(10, 28)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 15)
        Me.Label25.TabIndex = 630
        Me.Label25.Text = "A/C NO."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 15)
        Me.Label24.TabIndex = 629
        Me.Label24.Text = "S.No PARTICULARS"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(650, 11)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(47, 13)
        Me.Label37.TabIndex = 628
        Me.Label37.Text = "TOTAL"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(556, 30)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(84, 15)
        Me.Label35.TabIndex = 627
        Me.Label35.Text = "11172272193"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(561, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 626
        Me.Label30.Text = "A/C NO. 22"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(465, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 15)
        Me.Label34.TabIndex = 625
        Me.Label34.Text = "11172272182"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(470, 11)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 13)
        Me.Label29.TabIndex = 624
        Me.Label29.Text = "A/C No 21"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(371, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 15)
        Me.Label33.TabIndex = 623
        Me.Label33.Text = "11172255441"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(378, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 622
        Me.Label28.Text = "A/C No. 10"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(278, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 15)
        Me.Label32.TabIndex = 621
        Me.Label32.Text = "11172272171"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(287, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 13)
        Me.Label27.TabIndex = 620
        Me.Label27.Text = "A/C NO. 2"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(182, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 15)
        Me.Label31.TabIndex = 619
        Me.Label31.Text = "11172255430"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(192, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(66, 13)
        Me.Label26.TabIndex = 618
        Me.Label26.Text = "A/C NO. 1"
        '
        'mskPart1ChqDate
        '
        Me.mskPart1ChqDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPart1ChqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPart1ChqDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mskPart1ChqDate.Location = New System.Drawing.Point(677, 431)
        Me.mskPart1ChqDate.Mask = "00/00/0000"
        Me.mskPart1ChqDate.Name = "mskPart1ChqDate"
        Me.mskPart1ChqDate.Size = New System.Drawing.Size(72, 20)
        Me.mskPart1ChqDate.TabIndex = 64
        Me.mskPart1ChqDate.ValidatingType = GetType(Date)
        '
        'txtPart1ChqNo
        '
        Me.txtPart1ChqNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1ChqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1ChqNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPart1ChqNo.Location = New System.Drawing.Point(495, 431)
        Me.txtPart1ChqNo.Name = "txtPart1ChqNo"
        Me.txtPart1ChqNo.Size = New System.Drawing.Size(125, 20)
        Me.txtPart1ChqNo.TabIndex = 63
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(626, 434)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(40, 13)
        Me.Label61.TabIndex = 617
        Me.Label61.Text = "DATE"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(409, 434)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(84, 13)
        Me.Label60.TabIndex = 616
        Me.Label60.Text = "CHEQUE NO."
        '
        'txtpart1BankName
        '
        Me.txtpart1BankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart1BankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart1BankName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpart1BankName.Location = New System.Drawing.Point(151, 431)
        Me.txtpart1BankName.Name = "txtpart1BankName"
        Me.txtpart1BankName.Size = New System.Drawing.Size(251, 20)
        Me.txtpart1BankName.TabIndex = 62
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(8, 434)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(132, 13)
        Me.Label59.TabIndex = 614
        Me.Label59.Text = "NAME  OF THE BANK"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(249, 406)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(206, 13)
        Me.Label58.TabIndex = 613
        Me.Label58.Text = "(TO BE FILLED IN BY EMPLOYER)"
        '
        'txtPart1BSRCode
        '
        Me.txtPart1BSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1BSRCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1BSRCode.Location = New System.Drawing.Point(671, 395)
        Me.txtPart1BSRCode.Name = "txtPart1BSRCode"
        Me.txtPart1BSRCode.Size = New System.Drawing.Size(98, 20)
        Me.txtPart1BSRCode.TabIndex = 61
        '
        'optCash
        '
        Me.optCash.AutoSize = True
        Me.optCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optCash.ForeColor = System.Drawing.Color.Black
        Me.optCash.Location = New System.Drawing.Point(480, 359)
        Me.optCash.Name = "optCash"
        Me.optCash.Size = New System.Drawing.Size(48, 17)
        Me.optCash.TabIndex = 3
        Me.optCash.TabStop = True
        Me.optCash.Text = "Cash"
        Me.optCash.UseVisualStyleBackColor = True
        '
        'txtpart1Branchname
        '
        Me.txtpart1Branchname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart1Branchname.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart1Branchname.Location = New System.Drawing.Point(620, 373)
        Me.txtpart1Branchname.Name = "txtpart1Branchname"
        Me.txtpart1Branchname.Size = New System.Drawing.Size(149, 20)
        Me.txtpart1Branchname.TabIndex = 60
        '
        'optCheque
        '
        Me.optCheque.AutoSize = True
        Me.optCheque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optCheque.ForeColor = System.Drawing.Color.Black
        Me.optCheque.Location = New System.Drawing.Point(413, 359)
        Me.optCheque.Name = "optCheque"
        Me.optCheque.Size = New System.Drawing.Size(61, 17)
        Me.optCheque.TabIndex = 2
        Me.optCheque.TabStop = True
        Me.optCheque.Text = "Cheque"
        Me.optCheque.UseVisualStyleBackColor = True
        '
        'mskPart1RealisationDate
        '
        Me.mskPart1RealisationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPart1RealisationDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPart1RealisationDate.Location = New System.Drawing.Point(671, 350)
        Me.mskPart1RealisationDate.Mask = "00/00/0000"
        Me.mskPart1RealisationDate.Name = "mskPart1RealisationDate"
        Me.mskPart1RealisationDate.Size = New System.Drawing.Size(98, 20)
        Me.mskPart1RealisationDate.TabIndex = 59
        Me.mskPart1RealisationDate.ValidatingType = GetType(Date)
        '
        'mskPart1Presentationdate
        '
        Me.mskPart1Presentationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPart1Presentationdate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPart1Presentationdate.Location = New System.Drawing.Point(671, 328)
        Me.mskPart1Presentationdate.Mask = "00/00/0000"
        Me.mskPart1Presentationdate.Name = "mskPart1Presentationdate"
        Me.mskPart1Presentationdate.Size = New System.Drawing.Size(98, 20)
        Me.mskPart1Presentationdate.TabIndex = 58
        Me.mskPart1Presentationdate.ValidatingType = GetType(Date)
        '
        'txtPart1AmountReceived
        '
        Me.txtPart1AmountReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1AmountReceived.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1AmountReceived.Location = New System.Drawing.Point(671, 282)
        Me.txtPart1AmountReceived.Name = "txtPart1AmountReceived"
        Me.txtPart1AmountReceived.Size = New System.Drawing.Size(98, 20)
        Me.txtPart1AmountReceived.TabIndex = 57
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(352, 361)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 511
        Me.Label10.Text = "Paid By   :"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(533, 393)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(110, 16)
        Me.Label57.TabIndex = 607
        Me.Label57.Text = "Branch Code No."
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(534, 371)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 16)
        Me.Label56.TabIndex = 606
        Me.Label56.Text = "Branch Name"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(534, 350)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(122, 16)
        Me.Label55.TabIndex = 605
        Me.Label55.Text = "Date of Realisation"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(534, 328)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(131, 16)
        Me.Label54.TabIndex = 604
        Me.Label54.Text = "Date Of Presentation"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(534, 308)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(124, 16)
        Me.Label53.TabIndex = 603
        Me.Label53.Text = "(For Cheques only )"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(534, 282)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(138, 16)
        Me.Label52.TabIndex = 602
        Me.Label52.Text = "Amount Received Rs."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(535, 266)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(130, 16)
        Me.Label51.TabIndex = 601
        Me.Label51.Text = "(For Banks use only)"
        '
        'txtPart1DepositerName
        '
        Me.txtPart1DepositerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1DepositerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1DepositerName.Location = New System.Drawing.Point(183, 335)
        Me.txtPart1DepositerName.Name = "txtPart1DepositerName"
        Me.txtPart1DepositerName.Size = New System.Drawing.Size(350, 20)
        Me.txtPart1DepositerName.TabIndex = 56
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 404)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(177, 13)
        Me.Label50.TabIndex = 599
        Me.Label50.Text = "SIGNATURE OF THE DEPOSITER"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(57, 337)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 13)
        Me.Label49.TabIndex = 598
        Me.Label49.Text = "NAME OF DEPOSITER"
        '
        'txtPart1Addr2
        '
        Me.txtPart1Addr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Addr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Addr2.Location = New System.Drawing.Point(183, 312)
        Me.txtPart1Addr2.Name = "txtPart1Addr2"
        Me.txtPart1Addr2.Size = New System.Drawing.Size(350, 20)
        Me.txtPart1Addr2.TabIndex = 55
        '
        'txtPart1Addr1
        '
        Me.txtPart1Addr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Addr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Addr1.Location = New System.Drawing.Point(183, 289)
        Me.txtPart1Addr1.Name = "txtPart1Addr1"
        Me.txtPart1Addr1.Size = New System.Drawing.Size(350, 20)
        Me.txtPart1Addr1.TabIndex = 54
        '
        'txtPart1Establishmentname
        '
        Me.txtPart1Establishmentname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Establishmentname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Establishmentname.Location = New System.Drawing.Point(183, 267)
        Me.txtPart1Establishmentname.Name = "txtPart1Establishmentname"
        Me.txtPart1Establishmentname.Size = New System.Drawing.Size(350, 20)
        Me.txtPart1Establishmentname.TabIndex = 53
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(118, 294)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 13)
        Me.Label48.TabIndex = 594
        Me.Label48.Text = "ADDRESS"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(29, 269)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(148, 13)
        Me.Label47.TabIndex = 593
        Me.Label47.Text = "NAME OF ESTABLISHMENT"
        '
        'txtPart1AmountInRs
        '
        Me.txtPart1AmountInRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1AmountInRs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1AmountInRs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPart1AmountInRs.Location = New System.Drawing.Point(183, 245)
        Me.txtPart1AmountInRs.Name = "txtPart1AmountInRs"
        Me.txtPart1AmountInRs.Size = New System.Drawing.Size(586, 20)
        Me.txtPart1AmountInRs.TabIndex = 52
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(65, 245)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(112, 16)
        Me.Label46.TabIndex = 591
        Me.Label46.Text = "(Amount in words "
        '
        'txtEmpoyerContShare4
        '
        Me.txtEmpoyerContShare4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpoyerContShare4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpoyerContShare4.Location = New System.Drawing.Point(639, 48)
        Me.txtEmpoyerContShare4.Name = "txtEmpoyerContShare4"
        Me.txtEmpoyerContShare4.Size = New System.Drawing.Size(90, 20)
        Me.txtEmpoyerContShare4.TabIndex = 24
        Me.txtEmpoyerContShare4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployeeContShare3
        '
        Me.txtEmployeeContShare3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeContShare3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeContShare3.Location = New System.Drawing.Point(639, 71)
        Me.txtEmployeeContShare3.Name = "txtEmployeeContShare3"
        Me.txtEmployeeContShare3.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployeeContShare3.TabIndex = 27
        Me.txtEmployeeContShare3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart1Total6
        '
        Me.txtPart1Total6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total6.Location = New System.Drawing.Point(639, 219)
        Me.txtPart1Total6.Name = "txtPart1Total6"
        Me.txtPart1Total6.Size = New System.Drawing.Size(90, 20)
        Me.txtPart1Total6.TabIndex = 50
        Me.txtPart1Total6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMiscPay6
        '
        Me.txtMiscPay6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPay6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPay6.Location = New System.Drawing.Point(639, 193)
        Me.txtMiscPay6.Name = "txtMiscPay6"
        Me.txtMiscPay6.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPay6.TabIndex = 45
        Me.txtMiscPay6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalDamages6
        '
        Me.txtPenalDamages6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalDamages6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalDamages6.Location = New System.Drawing.Point(639, 149)
        Me.txtPenalDamages6.Name = "txtPenalDamages6"
        Me.txtPenalDamages6.Size = New System.Drawing.Size(90, 20)
        Me.txtPenalDamages6.TabIndex = 39
        Me.txtPenalDamages6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtINSP3
        '
        Me.txtINSP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtINSP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSP3.Location = New System.Drawing.Point(639, 127)
        Me.txtINSP3.Name = "txtINSP3"
        Me.txtINSP3.Size = New System.Drawing.Size(90, 20)
        Me.txtINSP3.TabIndex = 33
        Me.txtINSP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtADM3
        '
        Me.txtADM3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtADM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADM3.Location = New System.Drawing.Point(639, 104)
        Me.txtADM3.Name = "txtADM3"
        Me.txtADM3.Size = New System.Drawing.Size(90, 20)
        Me.txtADM3.TabIndex = 30
        Me.txtADM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart1Total5
        '
        Me.txtPart1Total5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total5.Location = New System.Drawing.Point(548, 219)
        Me.txtPart1Total5.Name = "txtPart1Total5"
        Me.txtPart1Total5.Size = New System.Drawing.Size(90, 20)
        Me.txtPart1Total5.TabIndex = 50
        Me.txtPart1Total5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMiscPay5
        '
        Me.txtMiscPay5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPay5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPay5.Location = New System.Drawing.Point(548, 193)
        Me.txtMiscPay5.Name = "txtMiscPay5"
        Me.txtMiscPay5.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPay5.TabIndex = 44
        Me.txtMiscPay5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalDamages5
        '
        Me.txtPenalDamages5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalDamages5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalDamages5.Location = New System.Drawing.Point(548, 149)
        Me.txtPenalDamages5.Name = "txtPenalDamages5"
        Me.txtPenalDamages5.Size = New System.Drawing.Size(90, 20)
        Me.txtPenalDamages5.TabIndex = 38
        Me.txtPenalDamages5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtINSP2
        '
        Me.txtINSP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtINSP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSP2.Location = New System.Drawing.Point(548, 127)
        Me.txtINSP2.Name = "txtINSP2"
        Me.txtINSP2.Size = New System.Drawing.Size(90, 20)
        Me.txtINSP2.TabIndex = 32
        Me.txtINSP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtADM2
        '
        Me.txtADM2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtADM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADM2.Location = New System.Drawing.Point(548, 104)
        Me.txtADM2.Name = "txtADM2"
        Me.txtADM2.Size = New System.Drawing.Size(90, 20)
        Me.txtADM2.TabIndex = 29
        Me.txtADM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart1Total4
        '
        Me.txtPart1Total4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total4.Location = New System.Drawing.Point(457, 219)
        Me.txtPart1Total4.Name = "txtPart1Total4"
        Me.txtPart1Total4.Size = New System.Drawing.Size(90, 20)
        Me.txtPart1Total4.TabIndex = 49
        Me.txtPart1Total4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMiscPay4
        '
        Me.txtMiscPay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPay4.Location = New System.Drawing.Point(457, 193)
        Me.txtMiscPay4.Name = "txtMiscPay4"
        Me.txtMiscPay4.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPay4.TabIndex = 43
        Me.txtMiscPay4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpenalDamages4
        '
        Me.txtpenalDamages4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpenalDamages4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpenalDamages4.Location = New System.Drawing.Point(457, 149)
        Me.txtpenalDamages4.Name = "txtpenalDamages4"
        Me.txtpenalDamages4.Size = New System.Drawing.Size(90, 20)
        Me.txtpenalDamages4.TabIndex = 37
        Me.txtpenalDamages4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployerContShare3
        '
        Me.txtEmployerContShare3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerContShare3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerContShare3.Location = New System.Drawing.Point(459, 48)
        Me.txtEmployerContShare3.Name = "txtEmployerContShare3"
        Me.txtEmployerContShare3.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployerContShare3.TabIndex = 23
        Me.txtEmployerContShare3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart1Total3
        '
        Me.txtPart1Total3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total3.Location = New System.Drawing.Point(366, 219)
        Me.txtPart1Total3.Name = "txtPart1Total3"
        Me.txtPart1Total3.Size = New System.Drawing.Size(90, 20)
        Me.txtPart1Total3.TabIndex = 48
        Me.txtPart1Total3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMiscPay3
        '
        Me.txtMiscPay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPay3.Location = New System.Drawing.Point(366, 193)
        Me.txtMiscPay3.Name = "txtMiscPay3"
        Me.txtMiscPay3.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPay3.TabIndex = 42
        Me.txtMiscPay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalDamages3
        '
        Me.txtPenalDamages3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalDamages3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalDamages3.Location = New System.Drawing.Point(366, 149)
        Me.txtPenalDamages3.Name = "txtPenalDamages3"
        Me.txtPenalDamages3.Size = New System.Drawing.Size(90, 20)
        Me.txtPenalDamages3.TabIndex = 36
        Me.txtPenalDamages3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployeeContShare2
        '
        Me.txtEmployeeContShare2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeContShare2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeContShare2.Location = New System.Drawing.Point(366, 70)
        Me.txtEmployeeContShare2.Name = "txtEmployeeContShare2"
        Me.txtEmployeeContShare2.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployeeContShare2.TabIndex = 26
        Me.txtEmployeeContShare2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployerContShare2
        '
        Me.txtEmployerContShare2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerContShare2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerContShare2.Location = New System.Drawing.Point(366, 48)
        Me.txtEmployerContShare2.Name = "txtEmployerContShare2"
        Me.txtEmployerContShare2.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployerContShare2.TabIndex = 22
        Me.txtEmployerContShare2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPart1Total2
        '
        Me.txtPart1Total2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total2.Location = New System.Drawing.Point(275, 219)
        Me.txtPart1Total2.Name = "txtPart1Total2"
        Me.txtPart1Total2.Size = New System.Drawing.Size(90, 20)
        Me.txtPart1Total2.TabIndex = 47
        Me.txtPart1Total2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMiscPay2
        '
        Me.txtMiscPay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPay2.Location = New System.Drawing.Point(275, 193)
        Me.txtMiscPay2.Name = "txtMiscPay2"
        Me.txtMiscPay2.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPay2.TabIndex = 41
        Me.txtMiscPay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpart1Total1
        '
        Me.txtpart1Total1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpart1Total1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpart1Total1.Location = New System.Drawing.Point(184, 219)
        Me.txtpart1Total1.Name = "txtpart1Total1"
        Me.txtpart1Total1.Size = New System.Drawing.Size(90, 20)
        Me.txtpart1Total1.TabIndex = 46
        Me.txtpart1Total1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(134, 221)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(47, 13)
        Me.Label45.TabIndex = 565
        Me.Label45.Text = "TOTAL"
        '
        'txtMiscPaY1
        '
        Me.txtMiscPaY1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscPaY1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiscPaY1.Location = New System.Drawing.Point(184, 193)
        Me.txtMiscPaY1.Name = "txtMiscPaY1"
        Me.txtMiscPaY1.Size = New System.Drawing.Size(90, 20)
        Me.txtMiscPaY1.TabIndex = 40
        Me.txtMiscPaY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalDameges2
        '
        Me.txtPenalDameges2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalDameges2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalDameges2.Location = New System.Drawing.Point(275, 149)
        Me.txtPenalDameges2.Name = "txtPenalDameges2"
        Me.txtPenalDameges2.Size = New System.Drawing.Size(90, 20)
        Me.txtPenalDameges2.TabIndex = 35
        Me.txtPenalDameges2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalDamages1
        '
        Me.txtPenalDamages1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalDamages1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenalDamages1.Location = New System.Drawing.Point(184, 149)
        Me.txtPenalDamages1.Name = "txtPenalDamages1"
        Me.txtPenalDamages1.Size = New System.Drawing.Size(90, 20)
        Me.txtPenalDamages1.TabIndex = 34
        Me.txtPenalDamages1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtINSP1
        '
        Me.txtINSP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtINSP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSP1.Location = New System.Drawing.Point(290, 127)
        Me.txtINSP1.Name = "txtINSP1"
        Me.txtINSP1.Size = New System.Drawing.Size(75, 20)
        Me.txtINSP1.TabIndex = 31
        Me.txtINSP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtADM1
        '
        Me.txtADM1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtADM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADM1.Location = New System.Drawing.Point(290, 104)
        Me.txtADM1.Name = "txtADM1"
        Me.txtADM1.Size = New System.Drawing.Size(75, 20)
        Me.txtADM1.TabIndex = 28
        Me.txtADM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployeeContShare1
        '
        Me.txtEmployeeContShare1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeContShare1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeContShare1.Location = New System.Drawing.Point(184, 69)
        Me.txtEmployeeContShare1.Name = "txtEmployeeContShare1"
        Me.txtEmployeeContShare1.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployeeContShare1.TabIndex = 25
        Me.txtEmployeeContShare1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEmployerContShare1
        '
        Me.txtEmployerContShare1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerContShare1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerContShare1.Location = New System.Drawing.Point(184, 48)
        Me.txtEmployerContShare1.Name = "txtEmployerContShare1"
        Me.txtEmployerContShare1.Size = New System.Drawing.Size(90, 20)
        Me.txtEmployerContShare1.TabIndex = 21
        Me.txtEmployerContShare1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(1, 194)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(103, 13)
        Me.Label44.TabIndex = 513
        Me.Label44.Text = "7. MISC. PAYMENT"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(2, 99)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(98, 13)
        Me.Label42.TabIndex = 512
        Me.Label42.Text = "3. ADM CHARGES"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(2, 124)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(102, 13)
        Me.Label41.TabIndex = 511
        Me.Label41.Text = "4. INSP. CHARGES"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(2, 149)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(106, 13)
        Me.Label40.TabIndex = 510
        Me.Label40.Text = "5. PENAl DAMAGES"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(2, 71)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(177, 13)
        Me.Label39.TabIndex = 509
        Me.Label39.Text = "2. EMPLOYEES SHARE OF CONT."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(2, 48)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(180, 13)
        Me.Label38.TabIndex = 508
        Me.Label38.Text = "1. EMPLOYER'S SHARE OF CONT."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTotalPart1)
        Me.GroupBox1.Controls.Add(Me.txtPart1Total)
        Me.GroupBox1.Controls.Add(Me.txtTotalWagesAc21)
        Me.GroupBox1.Controls.Add(Me.txtTotalWagesAc10)
        Me.GroupBox1.Controls.Add(Me.txtTotalWagesAC1)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtTotalSubscriberAc21)
        Me.GroupBox1.Controls.Add(Me.txtTotalSubscriberAc10)
        Me.GroupBox1.Controls.Add(Me.txtTotalSubscriberAC1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.mskDateOfPayment)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtEmployerShareYear2)
        Me.GroupBox1.Controls.Add(Me.txtEmployerShareYear1)
        Me.GroupBox1.Controls.Add(Me.txtEmployeeShareYear2)
        Me.GroupBox1.Controls.Add(Me.txtEmployeeShareYear1)
        Me.GroupBox1.Controls.Add(Me.txtEmployerShareMonth2)
        Me.GroupBox1.Controls.Add(Me.txtEMployerShareMonth1)
        Me.GroupBox1.Controls.Add(Me.txtEmployeeShareMonth2)
        Me.GroupBox1.Controls.Add(Me.txtEmployeeShareMonth1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtAccountGroupNo)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentCode)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(787, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtTotalPart1
        '
        Me.txtTotalPart1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalPart1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPart1.Location = New System.Drawing.Point(717, 95)
        Me.txtTotalPart1.Name = "txtTotalPart1"
        Me.txtTotalPart1.Size = New System.Drawing.Size(97, 20)
        Me.txtTotalPart1.TabIndex = 19
        Me.txtTotalPart1.Visible = False
        '
        'txtPart1Total
        '
        Me.txtPart1Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPart1Total.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart1Total.Location = New System.Drawing.Point(717, 74)
        Me.txtPart1Total.Name = "txtPart1Total"
        Me.txtPart1Total.Size = New System.Drawing.Size(97, 20)
        Me.txtPart1Total.TabIndex = 556
        Me.txtPart1Total.Visible = False
        '
        'txtTotalWagesAc21
        '
        Me.txtTotalWagesAc21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalWagesAc21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalWagesAc21.Location = New System.Drawing.Point(641, 74)
        Me.txtTotalWagesAc21.Name = "txtTotalWagesAc21"
        Me.txtTotalWagesAc21.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalWagesAc21.TabIndex = 18
        Me.txtTotalWagesAc21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalWagesAc10
        '
        Me.txtTotalWagesAc10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalWagesAc10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalWagesAc10.Location = New System.Drawing.Point(568, 75)
        Me.txtTotalWagesAc10.Name = "txtTotalWagesAc10"
        Me.txtTotalWagesAc10.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalWagesAc10.TabIndex = 17
        Me.txtTotalWagesAc10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalWagesAC1
        '
        Me.txtTotalWagesAC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalWagesAC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalWagesAC1.Location = New System.Drawing.Point(495, 75)
        Me.txtTotalWagesAC1.Name = "txtTotalWagesAC1"
        Me.txtTotalWagesAC1.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalWagesAC1.TabIndex = 16
        Me.txtTotalWagesAC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(317, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(115, 15)
        Me.Label23.TabIndex = 539
        Me.Label23.Text = "TOTAl WAGES DUE"
        '
        'txtTotalSubscriberAc21
        '
        Me.txtTotalSubscriberAc21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSubscriberAc21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalSubscriberAc21.Location = New System.Drawing.Point(641, 53)
        Me.txtTotalSubscriberAc21.Name = "txtTotalSubscriberAc21"
        Me.txtTotalSubscriberAc21.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalSubscriberAc21.TabIndex = 15
        Me.txtTotalSubscriberAc21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalSubscriberAc10
        '
        Me.txtTotalSubscriberAc10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSubscriberAc10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalSubscriberAc10.Location = New System.Drawing.Point(568, 53)
        Me.txtTotalSubscriberAc10.Name = "txtTotalSubscriberAc10"
        Me.txtTotalSubscriberAc10.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalSubscriberAc10.TabIndex = 14
        Me.txtTotalSubscriberAc10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalSubscriberAC1
        '
        Me.txtTotalSubscriberAC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSubscriberAC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalSubscriberAC1.Location = New System.Drawing.Point(495, 53)
        Me.txtTotalSubscriberAC1.Name = "txtTotalSubscriberAC1"
        Me.txtTotalSubscriberAC1.Size = New System.Drawing.Size(71, 20)
        Me.txtTotalSubscriberAC1.TabIndex = 13
        Me.txtTotalSubscriberAC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(657, 34)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 15)
        Me.Label22.TabIndex = 535
        Me.Label22.Text = "A/c 21"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(582, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 15)
        Me.Label21.TabIndex = 534
        Me.Label21.Text = "A/c 10"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(520, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 15)
        Me.Label20.TabIndex = 533
        Me.Label20.Text = "A/c 1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(317, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(176, 15)
        Me.Label19.TabIndex = 532
        Me.Label19.Text = "TOTAL NO. OF SUBSCRIBERS"
        '
        'mskDateOfPayment
        '
        Me.mskDateOfPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateOfPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateOfPayment.ForeColor = System.Drawing.Color.Black
        Me.mskDateOfPayment.Location = New System.Drawing.Point(682, 12)
        Me.mskDateOfPayment.Mask = "00/00/0000"
        Me.mskDateOfPayment.Name = "mskDateOfPayment"
        Me.mskDateOfPayment.Size = New System.Drawing.Size(84, 20)
        Me.mskDateOfPayment.TabIndex = 12
        Me.mskDateOfPayment.ValidatingType = GetType(Date)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(568, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 13)
        Me.Label18.TabIndex = 530
        Me.Label18.Text = "DATE OF PAYMENT"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(195, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 15)
        Me.Label17.TabIndex = 529
        Me.Label17.Text = "M"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(238, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 15)
        Me.Label16.TabIndex = 528
        Me.Label16.Text = "Y"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(286, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 15)
        Me.Label15.TabIndex = 527
        Me.Label15.Text = "Y"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(167, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 15)
        Me.Label14.TabIndex = 526
        Me.Label14.Text = "M"
        '
        'txtEmployerShareYear2
        '
        Me.txtEmployerShareYear2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerShareYear2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerShareYear2.Location = New System.Drawing.Point(267, 71)
        Me.txtEmployerShareYear2.Name = "txtEmployerShareYear2"
        Me.txtEmployerShareYear2.Size = New System.Drawing.Size(45, 20)
        Me.txtEmployerShareYear2.TabIndex = 11
        Me.txtEmployerShareYear2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployerShareYear1
        '
        Me.txtEmployerShareYear1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerShareYear1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerShareYear1.Location = New System.Drawing.Point(223, 71)
        Me.txtEmployerShareYear1.Name = "txtEmployerShareYear1"
        Me.txtEmployerShareYear1.Size = New System.Drawing.Size(45, 20)
        Me.txtEmployerShareYear1.TabIndex = 10
        Me.txtEmployerShareYear1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployeeShareYear2
        '
        Me.txtEmployeeShareYear2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeShareYear2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeShareYear2.Location = New System.Drawing.Point(267, 49)
        Me.txtEmployeeShareYear2.Name = "txtEmployeeShareYear2"
        Me.txtEmployeeShareYear2.Size = New System.Drawing.Size(45, 20)
        Me.txtEmployeeShareYear2.TabIndex = 9
        Me.txtEmployeeShareYear2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployeeShareYear1
        '
        Me.txtEmployeeShareYear1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeShareYear1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeShareYear1.Location = New System.Drawing.Point(223, 49)
        Me.txtEmployeeShareYear1.Name = "txtEmployeeShareYear1"
        Me.txtEmployeeShareYear1.Size = New System.Drawing.Size(45, 20)
        Me.txtEmployeeShareYear1.TabIndex = 8
        Me.txtEmployeeShareYear1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployerShareMonth2
        '
        Me.txtEmployerShareMonth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerShareMonth2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerShareMonth2.Location = New System.Drawing.Point(189, 71)
        Me.txtEmployerShareMonth2.Name = "txtEmployerShareMonth2"
        Me.txtEmployerShareMonth2.Size = New System.Drawing.Size(28, 20)
        Me.txtEmployerShareMonth2.TabIndex = 7
        Me.txtEmployerShareMonth2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEMployerShareMonth1
        '
        Me.txtEMployerShareMonth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEMployerShareMonth1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMployerShareMonth1.Location = New System.Drawing.Point(165, 71)
        Me.txtEMployerShareMonth1.Name = "txtEMployerShareMonth1"
        Me.txtEMployerShareMonth1.Size = New System.Drawing.Size(28, 20)
        Me.txtEMployerShareMonth1.TabIndex = 6
        Me.txtEMployerShareMonth1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployeeShareMonth2
        '
        Me.txtEmployeeShareMonth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeShareMonth2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeShareMonth2.Location = New System.Drawing.Point(189, 49)
        Me.txtEmployeeShareMonth2.Name = "txtEmployeeShareMonth2"
        Me.txtEmployeeShareMonth2.Size = New System.Drawing.Size(28, 20)
        Me.txtEmployeeShareMonth2.TabIndex = 5
        Me.txtEmployeeShareMonth2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmployeeShareMonth1
        '
        Me.txtEmployeeShareMonth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeShareMonth1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeShareMonth1.Location = New System.Drawing.Point(165, 49)
        Me.txtEmployeeShareMonth1.Name = "txtEmployeeShareMonth1"
        Me.txtEmployeeShareMonth1.Size = New System.Drawing.Size(28, 20)
        Me.txtEmployeeShareMonth1.TabIndex = 4
        Me.txtEmployeeShareMonth1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(51, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 15)
        Me.Label13.TabIndex = 517
        Me.Label13.Text = "Employer Share"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(51, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 15)
        Me.Label12.TabIndex = 516
        Me.Label12.Text = "Employees Share"
        '
        'txtAccountGroupNo
        '
        Me.txtAccountGroupNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountGroupNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountGroupNo.ForeColor = System.Drawing.Color.Black
        Me.txtAccountGroupNo.Location = New System.Drawing.Point(459, 12)
        Me.txtAccountGroupNo.Name = "txtAccountGroupNo"
        Me.txtAccountGroupNo.Size = New System.Drawing.Size(107, 20)
        Me.txtAccountGroupNo.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(322, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 13)
        Me.Label11.TabIndex = 512
        Me.Label11.Text = "ACCOUNT GROUP NO. :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(147, 13)
        Me.Label9.TabIndex = 510
        Me.Label9.Text = "DUES FOR THE MONTH OF"
        '
        'txtEstablishmentCode
        '
        Me.txtEstablishmentCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentCode.ForeColor = System.Drawing.Color.Black
        Me.txtEstablishmentCode.Location = New System.Drawing.Point(165, 11)
        Me.txtEstablishmentCode.Name = "txtEstablishmentCode"
        Me.txtEstablishmentCode.Size = New System.Drawing.Size(151, 20)
        Me.txtEstablishmentCode.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(158, 13)
        Me.Label7.TabIndex = 507
        Me.Label7.Text = "ESTABLISHMENT CODE NO. :"
        '
        'chklstBranchList
        '
        Me.chklstBranchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chklstBranchList.CheckOnClick = True
        Me.chklstBranchList.FormattingEnabled = True
        Me.chklstBranchList.Items.AddRange(New Object() {"ALL", "Mumbai", "Nagpur", "Pune"})
        Me.chklstBranchList.Location = New System.Drawing.Point(91, 126)
        Me.chklstBranchList.Name = "chklstBranchList"
        Me.chklstBranchList.Size = New System.Drawing.Size(701, 77)
        Me.chklstBranchList.TabIndex = 552
        Me.chklstBranchList.Visible = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(773, 105)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 19)
        Me.Button1.TabIndex = 561
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtChallanBranch
        '
        Me.txtChallanBranch.BackColor = System.Drawing.Color.White
        Me.txtChallanBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanBranch.ForeColor = System.Drawing.Color.Black
        Me.txtChallanBranch.Location = New System.Drawing.Point(91, 105)
        Me.txtChallanBranch.Name = "txtChallanBranch"
        Me.txtChallanBranch.ReadOnly = True
        Me.txtChallanBranch.Size = New System.Drawing.Size(681, 20)
        Me.txtChallanBranch.TabIndex = 560
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.TabIndex = 559
        Me.Label2.Text = "For Branch(es)"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(798, 109)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(117, 15)
        Me.lblStatus.TabIndex = 553
        Me.lblStatus.Text = "DATE OF PAYMENT"
        '
        'lblDeductorname
        '
        Me.lblDeductorname.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorname.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorname.Location = New System.Drawing.Point(286, 29)
        Me.lblDeductorname.Name = "lblDeductorname"
        Me.lblDeductorname.Size = New System.Drawing.Size(233, 19)
        Me.lblDeductorname.TabIndex = 552
        Me.lblDeductorname.Text = "Combined Challan Of A/C No. 1,2,10,21 and 22"
        Me.lblDeductorname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDeductorname.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(684, 29)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(51, 23)
        Me.btnDelete.TabIndex = 551
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cmdClose1
        '
        Me.cmdClose1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose1.Location = New System.Drawing.Point(737, 29)
        Me.cmdClose1.Name = "cmdClose1"
        Me.cmdClose1.Size = New System.Drawing.Size(51, 23)
        Me.cmdClose1.TabIndex = 524
        Me.cmdClose1.Text = "&Close"
        Me.cmdClose1.UseVisualStyleBackColor = True
        '
        'cmdPrint1
        '
        Me.cmdPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPrint1.Location = New System.Drawing.Point(737, 3)
        Me.cmdPrint1.Name = "cmdPrint1"
        Me.cmdPrint1.Size = New System.Drawing.Size(51, 23)
        Me.cmdPrint1.TabIndex = 523
        Me.cmdPrint1.Text = "&Print"
        Me.cmdPrint1.UseVisualStyleBackColor = True
        '
        'cmdPreview1
        '
        Me.cmdPreview1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPreview1.Location = New System.Drawing.Point(677, 3)
        Me.cmdPreview1.Name = "cmdPreview1"
        Me.cmdPreview1.Size = New System.Drawing.Size(55, 23)
        Me.cmdPreview1.TabIndex = 522
        Me.cmdPreview1.Text = "Pre&view"
        Me.cmdPreview1.UseVisualStyleBackColor = True
        '
        'cmdSave1
        '
        Me.cmdSave1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave1.Location = New System.Drawing.Point(623, 3)
        Me.cmdSave1.Name = "cmdSave1"
        Me.cmdSave1.Size = New System.Drawing.Size(51, 23)
        Me.cmdSave1.TabIndex = 521
        Me.cmdSave1.Text = "&Save"
        Me.cmdSave1.UseVisualStyleBackColor = True
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.Black
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonth.Location = New System.Drawing.Point(91, 24)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(124, 21)
        Me.cboMonth.TabIndex = 549
        '
        'cboAY
        '
        Me.cboAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAY.ForeColor = System.Drawing.Color.Black
        Me.cboAY.FormattingEnabled = True
        Me.cboAY.Location = New System.Drawing.Point(91, -1)
        Me.cboAY.Name = "cboAY"
        Me.cboAY.Size = New System.Drawing.Size(124, 21)
        Me.cboAY.TabIndex = 548
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 15)
        Me.Label5.TabIndex = 547
        Me.Label5.Text = "Month"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 546
        Me.Label3.Text = "F.Y."
        '
        'Panel4
        '
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.cboChallanList1)
        Me.Panel4.Controls.Add(Me.cboRegistrationNo)
        Me.Panel4.Controls.Add(Me.chkRegistrationNoWise)
        Me.Panel4.Controls.Add(Me.chkStateWise)
        Me.Panel4.Controls.Add(Me.cboState)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Controls.Add(Me.txtChallanBranch)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.btnFromComputation)
        Me.Panel4.Controls.Add(Me.lblDeductorname)
        Me.Panel4.Controls.Add(Me.lblStatus)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.btnNew)
        Me.Panel4.Controls.Add(Me.cboMonth)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.cmdSave1)
        Me.Panel4.Controls.Add(Me.btnDelete)
        Me.Panel4.Controls.Add(Me.cboAY)
        Me.Panel4.Controls.Add(Me.cmdPreview1)
        Me.Panel4.Controls.Add(Me.cmdPrint1)
        Me.Panel4.Controls.Add(Me.cmdClose1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1017, 134)
        Me.Panel4.TabIndex = 96
        '
        'cboChallanList1
        '
        Me.cboChallanList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanList1.FormattingEnabled = True
        Me.cboChallanList1.Location = New System.Drawing.Point(90, 78)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(698, 23)
        Me.cboChallanList1.TabIndex = 579
        '
        'cboRegistrationNo
        '
        Me.cboRegistrationNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegistrationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegistrationNo.ForeColor = System.Drawing.Color.Black
        Me.cboRegistrationNo.FormattingEnabled = True
        Me.cboRegistrationNo.Location = New System.Drawing.Point(568, 57)
        Me.cboRegistrationNo.Name = "cboRegistrationNo"
        Me.cboRegistrationNo.Size = New System.Drawing.Size(220, 21)
        Me.cboRegistrationNo.TabIndex = 578
        '
        'chkRegistrationNoWise
        '
        Me.chkRegistrationNoWise.AutoSize = True
        Me.chkRegistrationNoWise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRegistrationNoWise.Location = New System.Drawing.Point(403, 55)
        Me.chkRegistrationNoWise.Name = "chkRegistrationNoWise"
        Me.chkRegistrationNoWise.Size = New System.Drawing.Size(159, 19)
        Me.chkRegistrationNoWise.TabIndex = 577
        Me.chkRegistrationNoWise.Text = "PF Registration No. Wise"
        Me.chkRegistrationNoWise.UseVisualStyleBackColor = True
        '
        'chkStateWise
        '
        Me.chkStateWise.AutoSize = True
        Me.chkStateWise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStateWise.Location = New System.Drawing.Point(7, 50)
        Me.chkStateWise.Name = "chkStateWise"
        Me.chkStateWise.Size = New System.Drawing.Size(81, 19)
        Me.chkStateWise.TabIndex = 576
        Me.chkStateWise.Text = "State Wise"
        Me.chkStateWise.UseVisualStyleBackColor = True
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.ForeColor = System.Drawing.Color.Black
        Me.cboState.FormattingEnabled = True
        Me.cboState.Location = New System.Drawing.Point(91, 51)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(124, 21)
        Me.cboState.TabIndex = 575
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(253, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(315, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Combined Challan Of A/C No. 1,2,10,21 and 22"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFromComputation
        '
        Me.btnFromComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFromComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFromComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFromComputation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFromComputation.Location = New System.Drawing.Point(570, 29)
        Me.btnFromComputation.Name = "btnFromComputation"
        Me.btnFromComputation.Size = New System.Drawing.Size(114, 23)
        Me.btnFromComputation.TabIndex = 555
        Me.btnFromComputation.Text = "Fill from Computation"
        Me.btnFromComputation.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 15)
        Me.Label6.TabIndex = 557
        Me.Label6.Text = "Select Challan"
        '
        'btnNew
        '
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnNew.Location = New System.Drawing.Point(570, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(51, 23)
        Me.btnNew.TabIndex = 554
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'frmChallanForEmployeePF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1017, 741)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chklstBranchList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChallanForEmployeePF"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
