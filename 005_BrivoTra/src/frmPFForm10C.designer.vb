Partial Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPFForm10C))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdSave1 = New System.Windows.Forms.Button
        Me.cmdPreview1 = New System.Windows.Forms.Button
        Me.cmdPrint1 = New System.Windows.Forms.Button
        Me.cmdClose1 = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtSrialNo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtGroupNo = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cboMemberName = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.mskPensionIssued = New System.Windows.Forms.MaskedTextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.txtPensionControlNo = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.mskCashDate = New System.Windows.Forms.MaskedTextBox
        Me.txtCashCequeNo = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtNetAmountPaidBtMo = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.txtMOCommission = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtPassPaymentInWords = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.txtPassedPaymentRS = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtMONo = New System.Windows.Forms.TextBox
        Me.txtPINo = New System.Windows.Forms.TextBox
        Me.txtCommissionerRs = New System.Windows.Forms.TextBox
        Me.txtAdvancedRsInWords = New System.Windows.Forms.TextBox
        Me.txtAdvancedRs = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.mskAdvancedDate = New System.Windows.Forms.MaskedTextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.txtNoOfDays = New System.Windows.Forms.TextBox
        Me.txtyear = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtPeriodOfContributoryService = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtWagesOnExit = New System.Windows.Forms.TextBox
        Me.txtWagesOn111595 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.mskDate1 = New System.Windows.Forms.MaskedTextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtEPSIssued = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtPPONo = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtBankAddr = New System.Windows.Forms.TextBox
        Me.txtBranchName = New System.Windows.Forms.TextBox
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.txtSBAccNo = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.chkAccountPayeeRemittance = New System.Windows.Forms.CheckBox
        Me.chkPostalRemittance = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.mskDateofDeath = New System.Windows.Forms.MaskedTextBox
        Me.sprClaimantAfter58 = New FarPoint.Win.Spread.FpSpread
        Me.cnxtSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprClaimantAfter58_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.sprNominee = New FarPoint.Win.Spread.FpSpread
        Me.sprNominee_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label25 = New System.Windows.Forms.Label
        Me.sprFamilyMembers = New FarPoint.Win.Spread.FpSpread
        Me.sprFamilyMembers_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkNotAcceptLieuWithdrawal = New System.Windows.Forms.CheckBox
        Me.chlAcceptLieuWithdrawal = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPinCode = New System.Windows.Forms.TextBox
        Me.txtAddress5 = New System.Windows.Forms.TextBox
        Me.txtAddress4 = New System.Windows.Forms.TextBox
        Me.txtAddress3 = New System.Windows.Forms.TextBox
        Me.txtAddressFather = New System.Windows.Forms.TextBox
        Me.txtAddressName = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.txtTelNo = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtLeavingReason = New System.Windows.Forms.TextBox
        Me.mskLeavingDate = New System.Windows.Forms.MaskedTextBox
        Me.txtPFAccNo = New System.Windows.Forms.TextBox
        Me.txtEsttCode = New System.Windows.Forms.TextBox
        Me.txtSRO = New System.Windows.Forms.TextBox
        Me.txtEsttAddr2 = New System.Windows.Forms.TextBox
        Me.txtEsttAddr1 = New System.Windows.Forms.TextBox
        Me.txtEsttName = New System.Windows.Forms.TextBox
        Me.txtHusbandName = New System.Windows.Forms.TextBox
        Me.txtfatherName = New System.Windows.Forms.TextBox
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox
        Me.sprClaimantsDetails = New FarPoint.Win.Spread.FpSpread
        Me.sprClaimantsDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprClaimantAfter58, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtSpread.SuspendLayout()
        CType(Me.sprClaimantAfter58_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprNominee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprNominee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFamilyMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFamilyMembers_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprClaimantsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprClaimantsDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmdSave1)
        Me.Panel1.Controls.Add(Me.cmdPreview1)
        Me.Panel1.Controls.Add(Me.cmdPrint1)
        Me.Panel1.Controls.Add(Me.cmdClose1)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.txtSrialNo)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtGroupNo)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 65)
        Me.Panel1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(164, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(688, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Form to be used by a member of the Employees' Pension Scheme, 1995 For Claiming W" & _
            "ithdrawal Benifit / Scheme Certificate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(391, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "EMPLOYEES' PENSION SCHEME, 1995"
        '
        'cmdSave1
        '
        Me.cmdSave1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave1.Location = New System.Drawing.Point(3, 35)
        Me.cmdSave1.Name = "cmdSave1"
        Me.cmdSave1.Size = New System.Drawing.Size(55, 23)
        Me.cmdSave1.TabIndex = 557
        Me.cmdSave1.Text = "&Save"
        Me.cmdSave1.UseVisualStyleBackColor = True
        '
        'cmdPreview1
        '
        Me.cmdPreview1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPreview1.Location = New System.Drawing.Point(60, 35)
        Me.cmdPreview1.Name = "cmdPreview1"
        Me.cmdPreview1.Size = New System.Drawing.Size(55, 23)
        Me.cmdPreview1.TabIndex = 558
        Me.cmdPreview1.Text = "Pre&view"
        Me.cmdPreview1.UseVisualStyleBackColor = True
        '
        'cmdPrint1
        '
        Me.cmdPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPrint1.Location = New System.Drawing.Point(117, 35)
        Me.cmdPrint1.Name = "cmdPrint1"
        Me.cmdPrint1.Size = New System.Drawing.Size(55, 23)
        Me.cmdPrint1.TabIndex = 559
        Me.cmdPrint1.Text = "&Print"
        Me.cmdPrint1.UseVisualStyleBackColor = True
        '
        'cmdClose1
        '
        Me.cmdClose1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose1.Location = New System.Drawing.Point(231, 35)
        Me.cmdClose1.Name = "cmdClose1"
        Me.cmdClose1.Size = New System.Drawing.Size(55, 23)
        Me.cmdClose1.TabIndex = 560
        Me.cmdClose1.Text = "&Close"
        Me.cmdClose1.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(174, 35)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 561
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'txtSrialNo
        '
        Me.txtSrialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSrialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrialNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSrialNo.Location = New System.Drawing.Point(490, 38)
        Me.txtSrialNo.Name = "txtSrialNo"
        Me.txtSrialNo.Size = New System.Drawing.Size(68, 20)
        Me.txtSrialNo.TabIndex = 566
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(290, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 15)
        Me.Label13.TabIndex = 563
        Me.Label13.Text = "Group No."
        '
        'txtGroupNo
        '
        Me.txtGroupNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGroupNo.Location = New System.Drawing.Point(356, 38)
        Me.txtGroupNo.Name = "txtGroupNo"
        Me.txtGroupNo.Size = New System.Drawing.Size(68, 20)
        Me.txtGroupNo.TabIndex = 565
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(430, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 15)
        Me.Label14.TabIndex = 564
        Me.Label14.Text = "Serial No."
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.cboMemberName)
        Me.Panel2.Controls.Add(Me.Label89)
        Me.Panel2.Controls.Add(Me.Label90)
        Me.Panel2.Controls.Add(Me.Label91)
        Me.Panel2.Controls.Add(Me.Label92)
        Me.Panel2.Controls.Add(Me.Label88)
        Me.Panel2.Controls.Add(Me.Label87)
        Me.Panel2.Controls.Add(Me.mskPensionIssued)
        Me.Panel2.Controls.Add(Me.Label86)
        Me.Panel2.Controls.Add(Me.txtPensionControlNo)
        Me.Panel2.Controls.Add(Me.Label85)
        Me.Panel2.Controls.Add(Me.Label83)
        Me.Panel2.Controls.Add(Me.Label84)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.Label79)
        Me.Panel2.Controls.Add(Me.Label80)
        Me.Panel2.Controls.Add(Me.Label81)
        Me.Panel2.Controls.Add(Me.Label78)
        Me.Panel2.Controls.Add(Me.mskCashDate)
        Me.Panel2.Controls.Add(Me.txtCashCequeNo)
        Me.Panel2.Controls.Add(Me.Label77)
        Me.Panel2.Controls.Add(Me.Label76)
        Me.Panel2.Controls.Add(Me.Label75)
        Me.Panel2.Controls.Add(Me.Label74)
        Me.Panel2.Controls.Add(Me.Label72)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label70)
        Me.Panel2.Controls.Add(Me.Label69)
        Me.Panel2.Controls.Add(Me.Label68)
        Me.Panel2.Controls.Add(Me.txtNetAmountPaidBtMo)
        Me.Panel2.Controls.Add(Me.Label67)
        Me.Panel2.Controls.Add(Me.txtMOCommission)
        Me.Panel2.Controls.Add(Me.Label66)
        Me.Panel2.Controls.Add(Me.txtPassPaymentInWords)
        Me.Panel2.Controls.Add(Me.Label65)
        Me.Panel2.Controls.Add(Me.txtPassedPaymentRS)
        Me.Panel2.Controls.Add(Me.Label64)
        Me.Panel2.Controls.Add(Me.txtMONo)
        Me.Panel2.Controls.Add(Me.txtPINo)
        Me.Panel2.Controls.Add(Me.txtCommissionerRs)
        Me.Panel2.Controls.Add(Me.txtAdvancedRsInWords)
        Me.Panel2.Controls.Add(Me.txtAdvancedRs)
        Me.Panel2.Controls.Add(Me.Label63)
        Me.Panel2.Controls.Add(Me.Label62)
        Me.Panel2.Controls.Add(Me.Label61)
        Me.Panel2.Controls.Add(Me.mskAdvancedDate)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.txtMonth)
        Me.Panel2.Controls.Add(Me.txtNoOfDays)
        Me.Panel2.Controls.Add(Me.txtyear)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.txtPeriodOfContributoryService)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.txtWagesOnExit)
        Me.Panel2.Controls.Add(Me.txtWagesOn111595)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.mskDate1)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.txtEPSIssued)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.txtPPONo)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.txtBankAddr)
        Me.Panel2.Controls.Add(Me.txtBranchName)
        Me.Panel2.Controls.Add(Me.txtBankName)
        Me.Panel2.Controls.Add(Me.txtSBAccNo)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.chkAccountPayeeRemittance)
        Me.Panel2.Controls.Add(Me.chkPostalRemittance)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.mskDateofDeath)
        Me.Panel2.Controls.Add(Me.sprClaimantAfter58)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.sprNominee)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.sprFamilyMembers)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.chkNotAcceptLieuWithdrawal)
        Me.Panel2.Controls.Add(Me.chlAcceptLieuWithdrawal)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtPinCode)
        Me.Panel2.Controls.Add(Me.txtAddress5)
        Me.Panel2.Controls.Add(Me.txtAddress4)
        Me.Panel2.Controls.Add(Me.txtAddress3)
        Me.Panel2.Controls.Add(Me.txtAddressFather)
        Me.Panel2.Controls.Add(Me.txtAddressName)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txtMobile)
        Me.Panel2.Controls.Add(Me.txtTelNo)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtLeavingReason)
        Me.Panel2.Controls.Add(Me.mskLeavingDate)
        Me.Panel2.Controls.Add(Me.txtPFAccNo)
        Me.Panel2.Controls.Add(Me.txtEsttCode)
        Me.Panel2.Controls.Add(Me.txtSRO)
        Me.Panel2.Controls.Add(Me.txtEsttAddr2)
        Me.Panel2.Controls.Add(Me.txtEsttAddr1)
        Me.Panel2.Controls.Add(Me.txtEsttName)
        Me.Panel2.Controls.Add(Me.txtHusbandName)
        Me.Panel2.Controls.Add(Me.txtfatherName)
        Me.Panel2.Controls.Add(Me.mskDOB)
        Me.Panel2.Controls.Add(Me.sprClaimantsDetails)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 65)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 676)
        Me.Panel2.TabIndex = 562
        '
        'cboMemberName
        '
        Me.cboMemberName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMemberName.FormattingEnabled = True
        Me.cboMemberName.Location = New System.Drawing.Point(246, 14)
        Me.cboMemberName.Name = "cboMemberName"
        Me.cboMemberName.Size = New System.Drawing.Size(351, 21)
        Me.cboMemberName.TabIndex = 628
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(515, 2260)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(77, 15)
        Me.Label89.TabIndex = 627
        Me.Label89.Text = "APFC(A/cs)"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(374, 2260)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(45, 15)
        Me.Label90.TabIndex = 626
        Me.Label90.Text = "A.A.O."
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(218, 2260)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(33, 15)
        Me.Label91.TabIndex = 625
        Me.Label91.Text = "S.S."
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(16, 2260)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(35, 15)
        Me.Label92.TabIndex = 624
        Me.Label92.Text = "D.H."
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(16, 2224)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(224, 15)
        Me.Label88.TabIndex = 623
        Me.Label88.Text = "the Scheme Certificate Control Register."
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(493, 2200)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(86, 15)
        Me.Label87.TabIndex = 622
        Me.Label87.Text = "and entered in"
        '
        'mskPensionIssued
        '
        Me.mskPensionIssued.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPensionIssued.Location = New System.Drawing.Point(415, 2200)
        Me.mskPensionIssued.Mask = "00/00/0000"
        Me.mskPensionIssued.Name = "mskPensionIssued"
        Me.mskPensionIssued.Size = New System.Drawing.Size(72, 20)
        Me.mskPensionIssued.TabIndex = 621
        Me.mskPensionIssued.ValidatingType = GetType(Date)
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(349, 2200)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(60, 15)
        Me.Label86.TabIndex = 620
        Me.Label86.Text = "Issued on"
        '
        'txtPensionControlNo
        '
        Me.txtPensionControlNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPensionControlNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPensionControlNo.ForeColor = System.Drawing.Color.Black
        Me.txtPensionControlNo.Location = New System.Drawing.Point(258, 2200)
        Me.txtPensionControlNo.Name = "txtPensionControlNo"
        Me.txtPensionControlNo.Size = New System.Drawing.Size(85, 20)
        Me.txtPensionControlNo.TabIndex = 619
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(16, 2200)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(270, 15)
        Me.Label85.TabIndex = 618
        Me.Label85.Text = "Scheme Certificate bearing the control No.           "
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Location = New System.Drawing.Point(14, 2168)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(574, 2)
        Me.Label83.TabIndex = 617
        Me.Label83.Text = "Label83"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(187, 2173)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(254, 15)
        Me.Label84.TabIndex = 616
        Me.Label84.Text = "(FOR THE USE IN PENSION SECTION)"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(515, 2139)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(77, 15)
        Me.Label82.TabIndex = 615
        Me.Label82.Text = "APFC(A/cs)"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(374, 2139)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(45, 15)
        Me.Label79.TabIndex = 614
        Me.Label79.Text = "A.A.O."
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(218, 2139)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(33, 15)
        Me.Label80.TabIndex = 613
        Me.Label80.Text = "S.S."
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(16, 2139)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 15)
        Me.Label81.TabIndex = 612
        Me.Label81.Text = "D.H."
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(14, 2099)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(183, 15)
        Me.Label78.TabIndex = 611
        Me.Label78.Text = "For issue of S.S: IDS is enclosed"
        '
        'mskCashDate
        '
        Me.mskCashDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCashDate.Location = New System.Drawing.Point(340, 2015)
        Me.mskCashDate.Mask = "00/00/0000"
        Me.mskCashDate.Name = "mskCashDate"
        Me.mskCashDate.Size = New System.Drawing.Size(72, 20)
        Me.mskCashDate.TabIndex = 610
        Me.mskCashDate.ValidatingType = GetType(Date)
        '
        'txtCashCequeNo
        '
        Me.txtCashCequeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCashCequeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashCequeNo.ForeColor = System.Drawing.Color.Black
        Me.txtCashCequeNo.Location = New System.Drawing.Point(205, 2015)
        Me.txtCashCequeNo.Name = "txtCashCequeNo"
        Me.txtCashCequeNo.Size = New System.Drawing.Size(85, 20)
        Me.txtCashCequeNo.TabIndex = 609
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(496, 2083)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(66, 15)
        Me.Label77.TabIndex = 608
        Me.Label77.Text = "AC(Cash)"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(269, 2083)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(33, 15)
        Me.Label76.TabIndex = 607
        Me.Label76.Text = "S.S."
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(14, 2041)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(209, 15)
        Me.Label75.TabIndex = 606
        Me.Label75.Text = "(Bank) Account No. 10 Debit item No."
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(14, 2015)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(503, 15)
        Me.Label74.TabIndex = 605
        Me.Label74.Text = "Paid by inclusion in cheque No.                                       Dt.                                     vide cash Book"
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Location = New System.Drawing.Point(14, 1983)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(574, 2)
        Me.Label72.TabIndex = 604
        Me.Label72.Text = "Label72"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(187, 1988)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(229, 15)
        Me.Label73.TabIndex = 603
        Me.Label73.Text = "(FOR THE USE IN CASH SECTION)"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(496, 1959)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(45, 15)
        Me.Label71.TabIndex = 602
        Me.Label71.Text = "A.A.O."
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(269, 1959)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(33, 15)
        Me.Label70.TabIndex = 601
        Me.Label70.Text = "S.S."
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(67, 1959)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(35, 15)
        Me.Label69.TabIndex = 600
        Me.Label69.Text = "D.H."
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(11, 1923)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(148, 15)
        Me.Label68.TabIndex = 599
        Me.Label68.Text = "towards withdrawal benifit"
        '
        'txtNetAmountPaidBtMo
        '
        Me.txtNetAmountPaidBtMo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmountPaidBtMo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountPaidBtMo.ForeColor = System.Drawing.Color.Black
        Me.txtNetAmountPaidBtMo.Location = New System.Drawing.Point(448, 1896)
        Me.txtNetAmountPaidBtMo.Name = "txtNetAmountPaidBtMo"
        Me.txtNetAmountPaidBtMo.Size = New System.Drawing.Size(140, 20)
        Me.txtNetAmountPaidBtMo.TabIndex = 598
        Me.txtNetAmountPaidBtMo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(282, 1898)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(170, 15)
        Me.Label67.TabIndex = 597
        Me.Label67.Text = "net amount to be paid by M.O."
        '
        'txtMOCommission
        '
        Me.txtMOCommission.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMOCommission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOCommission.ForeColor = System.Drawing.Color.Black
        Me.txtMOCommission.Location = New System.Drawing.Point(165, 1896)
        Me.txtMOCommission.Name = "txtMOCommission"
        Me.txtMOCommission.Size = New System.Drawing.Size(111, 20)
        Me.txtMOCommission.TabIndex = 596
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(11, 1897)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(144, 15)
        Me.Label66.TabIndex = 595
        Me.Label66.Text = "M.O. Commission (if any)"
        '
        'txtPassPaymentInWords
        '
        Me.txtPassPaymentInWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassPaymentInWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassPaymentInWords.ForeColor = System.Drawing.Color.Black
        Me.txtPassPaymentInWords.Location = New System.Drawing.Point(341, 1870)
        Me.txtPassPaymentInWords.Name = "txtPassPaymentInWords"
        Me.txtPassPaymentInWords.Size = New System.Drawing.Size(247, 20)
        Me.txtPassPaymentInWords.TabIndex = 594
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(282, 1871)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(61, 15)
        Me.Label65.TabIndex = 593
        Me.Label65.Text = "(in words)"
        '
        'txtPassedPaymentRS
        '
        Me.txtPassedPaymentRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassedPaymentRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassedPaymentRS.ForeColor = System.Drawing.Color.Black
        Me.txtPassedPaymentRS.Location = New System.Drawing.Point(165, 1870)
        Me.txtPassedPaymentRS.Name = "txtPassedPaymentRS"
        Me.txtPassedPaymentRS.Size = New System.Drawing.Size(111, 20)
        Me.txtPassedPaymentRS.TabIndex = 592
        Me.txtPassedPaymentRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(11, 1870)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(153, 15)
        Me.Label64.TabIndex = 591
        Me.Label64.Text = "Passed for payment for Rs."
        '
        'txtMONo
        '
        Me.txtMONo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMONo.ForeColor = System.Drawing.Color.Black
        Me.txtMONo.Location = New System.Drawing.Point(15, 1838)
        Me.txtMONo.Name = "txtMONo"
        Me.txtMONo.Size = New System.Drawing.Size(159, 20)
        Me.txtMONo.TabIndex = 590
        '
        'txtPINo
        '
        Me.txtPINo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPINo.ForeColor = System.Drawing.Color.Black
        Me.txtPINo.Location = New System.Drawing.Point(396, 1811)
        Me.txtPINo.Name = "txtPINo"
        Me.txtPINo.Size = New System.Drawing.Size(176, 20)
        Me.txtPINo.TabIndex = 589
        '
        'txtCommissionerRs
        '
        Me.txtCommissionerRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCommissionerRs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommissionerRs.ForeColor = System.Drawing.Color.Black
        Me.txtCommissionerRs.Location = New System.Drawing.Point(101, 1811)
        Me.txtCommissionerRs.Name = "txtCommissionerRs"
        Me.txtCommissionerRs.Size = New System.Drawing.Size(189, 20)
        Me.txtCommissionerRs.TabIndex = 588
        Me.txtCommissionerRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAdvancedRsInWords
        '
        Me.txtAdvancedRsInWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancedRsInWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancedRsInWords.ForeColor = System.Drawing.Color.Black
        Me.txtAdvancedRsInWords.Location = New System.Drawing.Point(280, 1304)
        Me.txtAdvancedRsInWords.Name = "txtAdvancedRsInWords"
        Me.txtAdvancedRsInWords.Size = New System.Drawing.Size(282, 20)
        Me.txtAdvancedRsInWords.TabIndex = 173
        Me.txtAdvancedRsInWords.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAdvancedRs
        '
        Me.txtAdvancedRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancedRs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancedRs.ForeColor = System.Drawing.Color.Black
        Me.txtAdvancedRs.Location = New System.Drawing.Point(138, 1304)
        Me.txtAdvancedRs.Name = "txtAdvancedRs"
        Me.txtAdvancedRs.Size = New System.Drawing.Size(90, 20)
        Me.txtAdvancedRs.TabIndex = 172
        Me.txtAdvancedRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(11, 1811)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(480, 45)
        Me.Label63.TabIndex = 587
        Me.Label63.Text = resources.GetString("Label63.Text")
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Location = New System.Drawing.Point(14, 1779)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(574, 2)
        Me.Label62.TabIndex = 586
        Me.Label62.Text = "Label62"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(148, 1784)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(307, 15)
        Me.Label61.TabIndex = 585
        Me.Label61.Text = "(FOR THE USE OF COMMISSIONER'S OFFICE)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mskAdvancedDate
        '
        Me.mskAdvancedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAdvancedDate.Location = New System.Drawing.Point(53, 1747)
        Me.mskAdvancedDate.Mask = "00/00/0000"
        Me.mskAdvancedDate.Name = "mskAdvancedDate"
        Me.mskAdvancedDate.Size = New System.Drawing.Size(72, 20)
        Me.mskAdvancedDate.TabIndex = 181
        Me.mskAdvancedDate.ValidatingType = GetType(Date)
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(11, 1747)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(39, 15)
        Me.Label60.TabIndex = 583
        Me.Label60.Text = "Date :"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(337, 1747)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(235, 15)
        Me.Label59.TabIndex = 582
        Me.Label59.Text = "Signature of Employer / Authorised Official"
        '
        'txtMonth
        '
        Me.txtMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth.ForeColor = System.Drawing.Color.Black
        Me.txtMonth.Location = New System.Drawing.Point(369, 1667)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(203, 20)
        Me.txtMonth.TabIndex = 178
        '
        'txtNoOfDays
        '
        Me.txtNoOfDays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfDays.ForeColor = System.Drawing.Color.Black
        Me.txtNoOfDays.Location = New System.Drawing.Point(369, 1693)
        Me.txtNoOfDays.Name = "txtNoOfDays"
        Me.txtNoOfDays.Size = New System.Drawing.Size(203, 20)
        Me.txtNoOfDays.TabIndex = 179
        '
        'txtyear
        '
        Me.txtyear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtyear.ForeColor = System.Drawing.Color.Black
        Me.txtyear.Location = New System.Drawing.Point(369, 1641)
        Me.txtyear.Name = "txtyear"
        Me.txtyear.Size = New System.Drawing.Size(203, 20)
        Me.txtyear.TabIndex = 177
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(14, 1667)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(42, 15)
        Me.Label58.TabIndex = 578
        Me.Label58.Text = "Month"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(14, 1692)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(67, 15)
        Me.Label57.TabIndex = 577
        Me.Label57.Text = "No. of days"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(14, 1641)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(32, 15)
        Me.Label56.TabIndex = 576
        Me.Label56.Text = "Year"
        '
        'txtPeriodOfContributoryService
        '
        Me.txtPeriodOfContributoryService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodOfContributoryService.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriodOfContributoryService.ForeColor = System.Drawing.Color.Black
        Me.txtPeriodOfContributoryService.Location = New System.Drawing.Point(369, 1615)
        Me.txtPeriodOfContributoryService.Name = "txtPeriodOfContributoryService"
        Me.txtPeriodOfContributoryService.Size = New System.Drawing.Size(203, 20)
        Me.txtPeriodOfContributoryService.TabIndex = 176
        Me.txtPeriodOfContributoryService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(14, 1615)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(187, 15)
        Me.Label55.TabIndex = 574
        Me.Label55.Text = "Period of non contributory service"
        '
        'txtWagesOnExit
        '
        Me.txtWagesOnExit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWagesOnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWagesOnExit.ForeColor = System.Drawing.Color.Black
        Me.txtWagesOnExit.Location = New System.Drawing.Point(369, 1590)
        Me.txtWagesOnExit.Name = "txtWagesOnExit"
        Me.txtWagesOnExit.Size = New System.Drawing.Size(203, 20)
        Me.txtWagesOnExit.TabIndex = 175
        Me.txtWagesOnExit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWagesOn111595
        '
        Me.txtWagesOn111595.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWagesOn111595.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWagesOn111595.ForeColor = System.Drawing.Color.Black
        Me.txtWagesOn111595.Location = New System.Drawing.Point(369, 1564)
        Me.txtWagesOn111595.Name = "txtWagesOn111595"
        Me.txtWagesOn111595.Size = New System.Drawing.Size(203, 20)
        Me.txtWagesOn111595.TabIndex = 174
        Me.txtWagesOn111595.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(14, 1590)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(160, 15)
        Me.Label54.TabIndex = 571
        Me.Label54.Text = "Wages as on the date of exit"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(14, 1564)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(276, 15)
        Me.Label53.TabIndex = 570
        Me.Label53.Text = "Wages (Basic +D.A.) as on 15.11.95(if applicable)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(26, 1533)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(567, 15)
        Me.Label52.TabIndex = 569
        Me.Label52.Text = "(Form 3A/7 (FPS) enclosed for the period for which it was not sent to Employees' P" & _
            "rovident Fund Office)."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(30, 1514)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(487, 15)
        Me.Label51.TabIndex = 568
        Me.Label51.Text = "The details of wages and period of non-cintributory service of the member are as u" & _
            "nder :-"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 1471)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(529, 30)
        Me.Label50.TabIndex = 567
        Me.Label50.Text = "Certified that the particulars of the member given are cerrect and the member has " & _
            "signed/thumb " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impressed before me."
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.Location = New System.Drawing.Point(14, 1460)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(574, 2)
        Me.Label49.TabIndex = 180
        Me.Label49.Text = "Label49"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(513, 1398)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 45)
        Me.Label47.TabIndex = 178
        Me.Label47.Text = "Rs. 1/-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Revenue" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stamp" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(14, 1405)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(396, 15)
        Me.Label46.TabIndex = 177
        Me.Label46.Text = "Signature and left hand thumb impression of the  member on the stamp"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(540, 2275)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(39, 15)
        Me.Label45.TabIndex = 176
        Me.Label45.Text = "Date :"
        Me.Label45.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(11, 1304)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(561, 15)
        Me.Label44.TabIndex = 175
        Me.Label44.Text = "Received a sum of Rs.                               (Rupees                                                                                                )" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(181, 1279)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(241, 15)
        Me.Label43.TabIndex = 174
        Me.Label43.Text = "(To be furnisehed only in case of (b) above)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(196, 1264)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(210, 15)
        Me.Label42.TabIndex = 173
        Me.Label42.Text = "ADVANCED STAMPED RECEIPT"
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Location = New System.Drawing.Point(17, 1261)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(574, 2)
        Me.Label41.TabIndex = 172
        Me.Label41.Text = "Label41"
        '
        'mskDate1
        '
        Me.mskDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate1.Location = New System.Drawing.Point(53, 1216)
        Me.mskDate1.Mask = "00/00/0000"
        Me.mskDate1.Name = "mskDate1"
        Me.mskDate1.Size = New System.Drawing.Size(72, 20)
        Me.mskDate1.TabIndex = 171
        Me.mskDate1.ValidatingType = GetType(Date)
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(376, 1216)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(223, 30)
        Me.Label40.TabIndex = 170
        Me.Label40.Text = "Signature or left Hand Thumb " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impression of the Member / Claimant(s)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(11, 1216)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(39, 15)
        Me.Label39.TabIndex = 169
        Me.Label39.Text = "Date :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(50, 1178)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(478, 15)
        Me.Label38.TabIndex = 168
        Me.Label38.Text = "CERTIFIED THAT THE PARTICULARS ARE TRUE TO THE BEST OF MY KNOWLEDGE"
        '
        'txtEPSIssued
        '
        Me.txtEPSIssued.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEPSIssued.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPSIssued.ForeColor = System.Drawing.Color.Black
        Me.txtEPSIssued.Location = New System.Drawing.Point(383, 1127)
        Me.txtEPSIssued.Name = "txtEPSIssued"
        Me.txtEPSIssued.Size = New System.Drawing.Size(208, 20)
        Me.txtEPSIssued.TabIndex = 167
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(280, 1127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(103, 15)
        Me.Label37.TabIndex = 166
        Me.Label37.Text = "By whome issued"
        '
        'txtPPONo
        '
        Me.txtPPONo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPONo.ForeColor = System.Drawing.Color.Black
        Me.txtPPONo.Location = New System.Drawing.Point(202, 1127)
        Me.txtPPONo.Name = "txtPPONo"
        Me.txtPPONo.Size = New System.Drawing.Size(74, 20)
        Me.txtPPONo.TabIndex = 165
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(50, 1127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(146, 15)
        Me.Label36.TabIndex = 164
        Me.Label36.Text = "If so, indicate :     PPO No."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(5, 1108)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(253, 15)
        Me.Label35.TabIndex = 163
        Me.Label35.Text = "12.  Are your availing pension under EPS-95?"
        '
        'txtBankAddr
        '
        Me.txtBankAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankAddr.ForeColor = System.Drawing.Color.Black
        Me.txtBankAddr.Location = New System.Drawing.Point(263, 1079)
        Me.txtBankAddr.Name = "txtBankAddr"
        Me.txtBankAddr.Size = New System.Drawing.Size(328, 20)
        Me.txtBankAddr.TabIndex = 162
        '
        'txtBranchName
        '
        Me.txtBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchName.ForeColor = System.Drawing.Color.Black
        Me.txtBranchName.Location = New System.Drawing.Point(263, 1053)
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Size = New System.Drawing.Size(328, 20)
        Me.txtBranchName.TabIndex = 161
        '
        'txtBankName
        '
        Me.txtBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.ForeColor = System.Drawing.Color.Black
        Me.txtBankName.Location = New System.Drawing.Point(263, 1027)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(328, 20)
        Me.txtBankName.TabIndex = 160
        '
        'txtSBAccNo
        '
        Me.txtSBAccNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSBAccNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSBAccNo.ForeColor = System.Drawing.Color.Black
        Me.txtSBAccNo.Location = New System.Drawing.Point(263, 1001)
        Me.txtSBAccNo.Name = "txtSBAccNo"
        Me.txtSBAccNo.Size = New System.Drawing.Size(328, 20)
        Me.txtSBAccNo.TabIndex = 159
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(70, 1080)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(149, 15)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "Full address of the Branch"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(70, 1051)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 15)
        Me.Label33.TabIndex = 157
        Me.Label33.Text = "Branch "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(70, 1025)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(105, 15)
        Me.Label32.TabIndex = 156
        Me.Label32.Text = "Name of the Bank"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(70, 1001)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(97, 15)
        Me.Label31.TabIndex = 155
        Me.Label31.Text = "S.B. Account No."
        '
        'chkAccountPayeeRemittance
        '
        Me.chkAccountPayeeRemittance.AutoSize = True
        Me.chkAccountPayeeRemittance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAccountPayeeRemittance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAccountPayeeRemittance.Location = New System.Drawing.Point(39, 979)
        Me.chkAccountPayeeRemittance.Name = "chkAccountPayeeRemittance"
        Me.chkAccountPayeeRemittance.Size = New System.Drawing.Size(447, 19)
        Me.chkAccountPayeeRemittance.TabIndex = 154
        Me.chkAccountPayeeRemittance.Text = "(b)  Account payee cheque sent direct for credit to my SB A/c (Scheduled Bank)"
        Me.chkAccountPayeeRemittance.UseVisualStyleBackColor = True
        '
        'chkPostalRemittance
        '
        Me.chkPostalRemittance.AutoSize = True
        Me.chkPostalRemittance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPostalRemittance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPostalRemittance.Location = New System.Drawing.Point(39, 954)
        Me.chkPostalRemittance.Name = "chkPostalRemittance"
        Me.chkPostalRemittance.Size = New System.Drawing.Size(434, 19)
        Me.chkPostalRemittance.TabIndex = 153
        Me.chkPostalRemittance.Text = "(a)  By postal money order at my cost to the address given against item no. 7"
        Me.chkPostalRemittance.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(5, 936)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(143, 15)
        Me.Label30.TabIndex = 152
        Me.Label30.Text = "11.  Mode Of Remittance"
        '
        'mskDateofDeath
        '
        Me.mskDateofDeath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateofDeath.Location = New System.Drawing.Point(330, 802)
        Me.mskDateofDeath.Mask = "00/00/0000"
        Me.mskDateofDeath.Name = "mskDateofDeath"
        Me.mskDateofDeath.Size = New System.Drawing.Size(72, 20)
        Me.mskDateofDeath.TabIndex = 150
        Me.mskDateofDeath.ValidatingType = GetType(Date)
        '
        'sprClaimantAfter58
        '
        Me.sprClaimantAfter58.About = "3.0.2004.2005"
        Me.sprClaimantAfter58.AccessibleDescription = "sprAdvanceAdjustmentDetails, Sheet1, Row 0, Column 0, "
        Me.sprClaimantAfter58.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantAfter58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprClaimantAfter58.ContextMenuStrip = Me.cnxtSpread
        Me.sprClaimantAfter58.EditModeReplace = True
        Me.sprClaimantAfter58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprClaimantAfter58.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprClaimantAfter58.Location = New System.Drawing.Point(53, 843)
        Me.sprClaimantAfter58.Name = "sprClaimantAfter58"
        Me.sprClaimantAfter58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprClaimantAfter58.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprClaimantAfter58_Sheet1})
        Me.sprClaimantAfter58.Size = New System.Drawing.Size(349, 81)
        Me.sprClaimantAfter58.TabIndex = 151
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprClaimantAfter58.TextTipAppearance = TipAppearance1
        Me.sprClaimantAfter58.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'cnxtSpread
        '
        Me.cnxtSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRowsToolStripMenuItem, Me.DeleteRowsToolStripMenuItem, Me.PrintPreviewSheetToolStripMenuItem})
        Me.cnxtSpread.Name = "cnxtSpread"
        Me.cnxtSpread.Size = New System.Drawing.Size(181, 70)
        '
        'AddRowsToolStripMenuItem
        '
        Me.AddRowsToolStripMenuItem.Name = "AddRowsToolStripMenuItem"
        Me.AddRowsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddRowsToolStripMenuItem.Text = "Add Row(s)"
        '
        'DeleteRowsToolStripMenuItem
        '
        Me.DeleteRowsToolStripMenuItem.Image = CType(resources.GetObject("DeleteRowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteRowsToolStripMenuItem.Name = "DeleteRowsToolStripMenuItem"
        Me.DeleteRowsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteRowsToolStripMenuItem.Text = "Delete Row(s)"
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewSheetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print/Preview Sheet"
        '
        'sprClaimantAfter58_Sheet1
        '
        Me.sprClaimantAfter58_Sheet1.Reset()
        Me.sprClaimantAfter58_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprClaimantAfter58_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprClaimantAfter58_Sheet1.ColumnCount = 2
        Me.sprClaimantAfter58_Sheet1.RowCount = 12
        Me.sprClaimantAfter58_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, True)
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Relationship"
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprClaimantAfter58_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprClaimantAfter58_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprClaimantAfter58_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprClaimantAfter58_Sheet1.Columns.Get(0).Width = 154.0!
        Me.sprClaimantAfter58_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.sprClaimantAfter58_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprClaimantAfter58_Sheet1.Columns.Get(1).Label = "Relationship"
        Me.sprClaimantAfter58_Sheet1.Columns.Get(1).Width = 146.0!
        Me.sprClaimantAfter58_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprClaimantAfter58_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantAfter58_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantAfter58_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprClaimantAfter58_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprClaimantAfter58_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantAfter58_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprClaimantAfter58_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprClaimantAfter58_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(27, 825)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(364, 15)
        Me.Label29.TabIndex = 149
        Me.Label29.Text = "(b)  Name of the Claimant(s) / and Relationship with the members"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(27, 801)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(186, 15)
        Me.Label28.TabIndex = 148
        Me.Label28.Text = "(a)  Date of Death of the member"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(11, 1329)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(579, 45)
        Me.Label27.TabIndex = 147
        Me.Label27.Text = "only from Regional Provident Fund Commissioner / Officer-in-charge of Sub-Regional Office                         " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by ddeposit in my saving A/c towards the settlement of my Pension Fund Account." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 784)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(502, 15)
        Me.Label26.TabIndex = 146
        Me.Label26.Text = "10.  In case of death of member after attaining the age of 58 years without filli" & _
            "ng the claim : -"
        '
        'sprNominee
        '
        Me.sprNominee.About = "3.0.2004.2005"
        Me.sprNominee.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprNominee.BackColor = System.Drawing.Color.Transparent
        Me.sprNominee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprNominee.ContextMenuStrip = Me.cnxtSpread
        Me.sprNominee.EditModeReplace = True
        Me.sprNominee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNominee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprNominee.Location = New System.Drawing.Point(53, 681)
        Me.sprNominee.Name = "sprNominee"
        Me.sprNominee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprNominee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprNominee_Sheet1})
        Me.sprNominee.Size = New System.Drawing.Size(505, 100)
        Me.sprNominee.TabIndex = 145
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprNominee.TextTipAppearance = TipAppearance2
        Me.sprNominee.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprNominee_Sheet1
        '
        Me.sprNominee_Sheet1.Reset()
        Me.sprNominee_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprNominee_Sheet1.ColumnCount = 4
        Me.sprNominee_Sheet1.RowCount = 12
        Me.sprNominee_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, True)
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Birth"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Relationship with member"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name pf the guardian of minor"
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNominee_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        Me.sprNominee_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprNominee_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprNominee_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprNominee_Sheet1.Columns.Get(0).Width = 120.0!
        Me.sprNominee_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprNominee_Sheet1.Columns.Get(1).CellType = MaskCellType1
        Me.sprNominee_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprNominee_Sheet1.Columns.Get(1).Label = "Date of Birth"
        Me.sprNominee_Sheet1.Columns.Get(1).Width = 93.0!
        Me.sprNominee_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprNominee_Sheet1.Columns.Get(2).Label = "Relationship with member"
        Me.sprNominee_Sheet1.Columns.Get(2).Width = 115.0!
        Me.sprNominee_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprNominee_Sheet1.Columns.Get(3).Label = "Name pf the guardian of minor"
        Me.sprNominee_Sheet1.Columns.Get(3).Width = 125.0!
        Me.sprNominee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNominee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprNominee_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprNominee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprNominee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(50, 663)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 15)
        Me.Label25.TabIndex = 144
        Me.Label25.Text = "(a)  Nominee"
        '
        'sprFamilyMembers
        '
        Me.sprFamilyMembers.About = "3.0.2004.2005"
        Me.sprFamilyMembers.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprFamilyMembers.BackColor = System.Drawing.Color.Transparent
        Me.sprFamilyMembers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprFamilyMembers.ContextMenuStrip = Me.cnxtSpread
        Me.sprFamilyMembers.EditModeReplace = True
        Me.sprFamilyMembers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFamilyMembers.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprFamilyMembers.Location = New System.Drawing.Point(53, 560)
        Me.sprFamilyMembers.Name = "sprFamilyMembers"
        Me.sprFamilyMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFamilyMembers.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFamilyMembers_Sheet1})
        Me.sprFamilyMembers.Size = New System.Drawing.Size(505, 100)
        Me.sprFamilyMembers.TabIndex = 143
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFamilyMembers.TextTipAppearance = TipAppearance3
        Me.sprFamilyMembers.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprFamilyMembers_Sheet1
        '
        Me.sprFamilyMembers_Sheet1.Reset()
        Me.sprFamilyMembers_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprFamilyMembers_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFamilyMembers_Sheet1.ColumnCount = 4
        Me.sprFamilyMembers_Sheet1.RowCount = 12
        Me.sprFamilyMembers_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, True)
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Birth"
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Relationship with member"
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name pf the guardian of minor"
        Me.sprFamilyMembers_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFamilyMembers_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprFamilyMembers_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprFamilyMembers_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        Me.sprFamilyMembers_Sheet1.Columns.Get(0).CellType = TextCellType4
        Me.sprFamilyMembers_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprFamilyMembers_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprFamilyMembers_Sheet1.Columns.Get(0).Width = 120.0!
        Me.sprFamilyMembers_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprFamilyMembers_Sheet1.Columns.Get(1).CellType = MaskCellType2
        Me.sprFamilyMembers_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprFamilyMembers_Sheet1.Columns.Get(1).Label = "Date of Birth"
        Me.sprFamilyMembers_Sheet1.Columns.Get(1).Width = 93.0!
        Me.sprFamilyMembers_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprFamilyMembers_Sheet1.Columns.Get(2).Label = "Relationship with member"
        Me.sprFamilyMembers_Sheet1.Columns.Get(2).Width = 115.0!
        Me.sprFamilyMembers_Sheet1.Columns.Get(3).CellType = TextCellType6
        Me.sprFamilyMembers_Sheet1.Columns.Get(3).Label = "Name pf the guardian of minor"
        Me.sprFamilyMembers_Sheet1.Columns.Get(3).Width = 125.0!
        Me.sprFamilyMembers_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprFamilyMembers_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFamilyMembers_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprFamilyMembers_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprFamilyMembers_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprFamilyMembers_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprFamilyMembers_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprFamilyMembers_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprFamilyMembers_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(50, 542)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 15)
        Me.Label24.TabIndex = 142
        Me.Label24.Text = "(a)  Family Members"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1, 521)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(136, 15)
        Me.Label23.TabIndex = 141
        Me.Label23.Text = "9.  Particulars of Family "
        '
        'chkNotAcceptLieuWithdrawal
        '
        Me.chkNotAcceptLieuWithdrawal.AutoSize = True
        Me.chkNotAcceptLieuWithdrawal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNotAcceptLieuWithdrawal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotAcceptLieuWithdrawal.Location = New System.Drawing.Point(299, 487)
        Me.chkNotAcceptLieuWithdrawal.Name = "chkNotAcceptLieuWithdrawal"
        Me.chkNotAcceptLieuWithdrawal.Size = New System.Drawing.Size(39, 17)
        Me.chkNotAcceptLieuWithdrawal.TabIndex = 140
        Me.chkNotAcceptLieuWithdrawal.Text = "No"
        Me.chkNotAcceptLieuWithdrawal.UseVisualStyleBackColor = True
        '
        'chlAcceptLieuWithdrawal
        '
        Me.chlAcceptLieuWithdrawal.AutoSize = True
        Me.chlAcceptLieuWithdrawal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chlAcceptLieuWithdrawal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlAcceptLieuWithdrawal.Location = New System.Drawing.Point(249, 486)
        Me.chlAcceptLieuWithdrawal.Name = "chlAcceptLieuWithdrawal"
        Me.chlAcceptLieuWithdrawal.Size = New System.Drawing.Size(44, 17)
        Me.chlAcceptLieuWithdrawal.TabIndex = 139
        Me.chlAcceptLieuWithdrawal.Text = "Yes"
        Me.chlAcceptLieuWithdrawal.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 486)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(233, 30)
        Me.Label22.TabIndex = 138
        Me.Label22.Text = "8.  Are you willing to accept Scheme " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Certificate in lieu of " & _
            "withdrawal benefits" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(394, 464)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 15)
        Me.Label21.TabIndex = 137
        Me.Label21.Text = "Pin Code"
        '
        'txtPinCode
        '
        Me.txtPinCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPinCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPinCode.ForeColor = System.Drawing.Color.Black
        Me.txtPinCode.Location = New System.Drawing.Point(469, 463)
        Me.txtPinCode.Name = "txtPinCode"
        Me.txtPinCode.Size = New System.Drawing.Size(126, 20)
        Me.txtPinCode.TabIndex = 136
        '
        'txtAddress5
        '
        Me.txtAddress5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress5.ForeColor = System.Drawing.Color.Black
        Me.txtAddress5.Location = New System.Drawing.Point(246, 463)
        Me.txtAddress5.Name = "txtAddress5"
        Me.txtAddress5.Size = New System.Drawing.Size(132, 20)
        Me.txtAddress5.TabIndex = 135
        '
        'txtAddress4
        '
        Me.txtAddress4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress4.ForeColor = System.Drawing.Color.Black
        Me.txtAddress4.Location = New System.Drawing.Point(246, 441)
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.Size = New System.Drawing.Size(349, 20)
        Me.txtAddress4.TabIndex = 134
        '
        'txtAddress3
        '
        Me.txtAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress3.ForeColor = System.Drawing.Color.Black
        Me.txtAddress3.Location = New System.Drawing.Point(246, 419)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(349, 20)
        Me.txtAddress3.TabIndex = 133
        '
        'txtAddressFather
        '
        Me.txtAddressFather.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressFather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressFather.ForeColor = System.Drawing.Color.Black
        Me.txtAddressFather.Location = New System.Drawing.Point(246, 396)
        Me.txtAddressFather.Name = "txtAddressFather"
        Me.txtAddressFather.Size = New System.Drawing.Size(349, 20)
        Me.txtAddressFather.TabIndex = 132
        '
        'txtAddressName
        '
        Me.txtAddressName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressName.ForeColor = System.Drawing.Color.Black
        Me.txtAddressName.Location = New System.Drawing.Point(246, 374)
        Me.txtAddressName.Name = "txtAddressName"
        Me.txtAddressName.Size = New System.Drawing.Size(349, 20)
        Me.txtAddressName.TabIndex = 131
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(21, 398)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 15)
        Me.Label20.TabIndex = 130
        Me.Label20.Text = "S/o. W/o. D/o"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(21, 379)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 15)
        Me.Label19.TabIndex = 129
        Me.Label19.Text = "Shri/Smt/Km."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 357)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(133, 15)
        Me.Label18.TabIndex = 128
        Me.Label18.Text = "7.  Full Postal Address :"
        '
        'txtMobile
        '
        Me.txtMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.ForeColor = System.Drawing.Color.Black
        Me.txtMobile.Location = New System.Drawing.Point(246, 338)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(132, 20)
        Me.txtMobile.TabIndex = 127
        '
        'txtTelNo
        '
        Me.txtTelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelNo.ForeColor = System.Drawing.Color.Black
        Me.txtTelNo.Location = New System.Drawing.Point(246, 316)
        Me.txtTelNo.Name = "txtTelNo"
        Me.txtTelNo.Size = New System.Drawing.Size(132, 20)
        Me.txtTelNo.TabIndex = 126
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(19, 339)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 15)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "Mobile (Resi)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(19, 317)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(127, 15)
        Me.Label15.TabIndex = 124
        Me.Label15.Text = "Tele. No. of Employee"
        '
        'txtLeavingReason
        '
        Me.txtLeavingReason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeavingReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeavingReason.ForeColor = System.Drawing.Color.Black
        Me.txtLeavingReason.Location = New System.Drawing.Point(319, 293)
        Me.txtLeavingReason.MaxLength = 255
        Me.txtLeavingReason.Name = "txtLeavingReason"
        Me.txtLeavingReason.Size = New System.Drawing.Size(276, 20)
        Me.txtLeavingReason.TabIndex = 123
        Me.txtLeavingReason.Text = "Reason For Leaving Service"
        '
        'mskLeavingDate
        '
        Me.mskLeavingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskLeavingDate.Location = New System.Drawing.Point(246, 293)
        Me.mskLeavingDate.Mask = "00/00/0000"
        Me.mskLeavingDate.Name = "mskLeavingDate"
        Me.mskLeavingDate.Size = New System.Drawing.Size(72, 20)
        Me.mskLeavingDate.TabIndex = 122
        Me.mskLeavingDate.ValidatingType = GetType(Date)
        '
        'txtPFAccNo
        '
        Me.txtPFAccNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFAccNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFAccNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPFAccNo.Location = New System.Drawing.Point(496, 270)
        Me.txtPFAccNo.Name = "txtPFAccNo"
        Me.txtPFAccNo.Size = New System.Drawing.Size(99, 20)
        Me.txtPFAccNo.TabIndex = 121
        '
        'txtEsttCode
        '
        Me.txtEsttCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttCode.Location = New System.Drawing.Point(378, 270)
        Me.txtEsttCode.Name = "txtEsttCode"
        Me.txtEsttCode.Size = New System.Drawing.Size(112, 20)
        Me.txtEsttCode.TabIndex = 120
        '
        'txtSRO
        '
        Me.txtSRO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSRO.ForeColor = System.Drawing.Color.Black
        Me.txtSRO.Location = New System.Drawing.Point(246, 270)
        Me.txtSRO.Name = "txtSRO"
        Me.txtSRO.Size = New System.Drawing.Size(126, 20)
        Me.txtSRO.TabIndex = 119
        '
        'txtEsttAddr2
        '
        Me.txtEsttAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttAddr2.Location = New System.Drawing.Point(246, 229)
        Me.txtEsttAddr2.Name = "txtEsttAddr2"
        Me.txtEsttAddr2.Size = New System.Drawing.Size(349, 20)
        Me.txtEsttAddr2.TabIndex = 118
        '
        'txtEsttAddr1
        '
        Me.txtEsttAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttAddr1.Location = New System.Drawing.Point(246, 207)
        Me.txtEsttAddr1.Name = "txtEsttAddr1"
        Me.txtEsttAddr1.Size = New System.Drawing.Size(349, 20)
        Me.txtEsttAddr1.TabIndex = 117
        '
        'txtEsttName
        '
        Me.txtEsttName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttName.Location = New System.Drawing.Point(246, 185)
        Me.txtEsttName.Name = "txtEsttName"
        Me.txtEsttName.Size = New System.Drawing.Size(349, 20)
        Me.txtEsttName.TabIndex = 116
        '
        'txtHusbandName
        '
        Me.txtHusbandName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHusbandName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHusbandName.ForeColor = System.Drawing.Color.Black
        Me.txtHusbandName.Location = New System.Drawing.Point(246, 162)
        Me.txtHusbandName.Name = "txtHusbandName"
        Me.txtHusbandName.Size = New System.Drawing.Size(349, 20)
        Me.txtHusbandName.TabIndex = 115
        '
        'txtfatherName
        '
        Me.txtfatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfatherName.ForeColor = System.Drawing.Color.Black
        Me.txtfatherName.Location = New System.Drawing.Point(246, 141)
        Me.txtfatherName.Name = "txtfatherName"
        Me.txtfatherName.Size = New System.Drawing.Size(349, 20)
        Me.txtfatherName.TabIndex = 114
        '
        'mskDOB
        '
        Me.mskDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOB.Location = New System.Drawing.Point(246, 119)
        Me.mskDOB.Mask = "00/00/0000"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(83, 20)
        Me.mskDOB.TabIndex = 113
        Me.mskDOB.ValidatingType = GetType(Date)
        '
        'sprClaimantsDetails
        '
        Me.sprClaimantsDetails.About = "3.0.2004.2005"
        Me.sprClaimantsDetails.AccessibleDescription = "sprClaimantsDetails, Sheet1, Row 0, Column 0, "
        Me.sprClaimantsDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantsDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprClaimantsDetails.ContextMenuStrip = Me.cnxtSpread
        Me.sprClaimantsDetails.EditModeReplace = True
        Me.sprClaimantsDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprClaimantsDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprClaimantsDetails.Location = New System.Drawing.Point(246, 36)
        Me.sprClaimantsDetails.Name = "sprClaimantsDetails"
        Me.sprClaimantsDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprClaimantsDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprClaimantsDetails_Sheet1})
        Me.sprClaimantsDetails.Size = New System.Drawing.Size(349, 81)
        Me.sprClaimantsDetails.TabIndex = 112
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprClaimantsDetails.TextTipAppearance = TipAppearance4
        Me.sprClaimantsDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprClaimantsDetails_Sheet1
        '
        Me.sprClaimantsDetails_Sheet1.Reset()
        Me.sprClaimantsDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprClaimantsDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprClaimantsDetails_Sheet1.ColumnCount = 2
        Me.sprClaimantsDetails_Sheet1.RowCount = 12
        Me.sprClaimantsDetails_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, True)
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Relationship"
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprClaimantsDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprClaimantsDetails_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprClaimantsDetails_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprClaimantsDetails_Sheet1.Columns.Get(0).Width = 154.0!
        Me.sprClaimantsDetails_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.sprClaimantsDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprClaimantsDetails_Sheet1.Columns.Get(1).Label = "Relationship"
        Me.sprClaimantsDetails_Sheet1.Columns.Get(1).Width = 142.0!
        Me.sprClaimantsDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprClaimantsDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprClaimantsDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantsDetails_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprClaimantsDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprClaimantsDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprClaimantsDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprClaimantsDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprClaimantsDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 283)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(169, 30)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "6.  Reason for leaving service " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      and Date of leaving"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(521, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 15)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "A/c No."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(389, 251)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 15)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Estt. Code No."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 251)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 15)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "5.  Code No. and Account No."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(244, 30)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "4.  Name and Address of the Establishment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     In which, the member " & _
            "was last employed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "(b)  Husbad's name (if applicable)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(251, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 15)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Region / SRO Code"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "3. (a)  Father's Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "2.  Date of Birth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "(b)  Name of the claimant(s)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(158, 15)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "1. (a)  Name of the member"
        '
        'Label48
        '
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(509, 1388)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(63, 65)
        Me.Label48.TabIndex = 179
        '
        'frmPFForm10C
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPFForm10C"
        Me.Text = "Form No. 10-C(E.P.S)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprClaimantAfter58, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtSpread.ResumeLayout(False)
        CType(Me.sprClaimantAfter58_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNominee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNominee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFamilyMembers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFamilyMembers_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprClaimantsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprClaimantsDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
