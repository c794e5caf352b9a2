Partial Class frmESICEmployerRegistration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmESICEmployerRegistration))
        Dim TipAppearance20 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TipAppearance21 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TipAppearance22 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance23 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtVerificationPlace = New System.Windows.Forms.TextBox
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox
        Me.txtEmployerCode = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.txtVerificationDesignation = New System.Windows.Forms.TextBox
        Me.txtVerificationName = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.mskFirstDate = New System.Windows.Forms.MaskedTextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.sprwages = New FarPoint.Win.Spread.FpSpread
        Me.sprwages_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label60 = New System.Windows.Forms.Label
        Me.sprNoofEmployees = New FarPoint.Win.Spread.FpSpread
        Me.sprNoofEmployees_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtEPFissuingAuthority = New System.Windows.Forms.TextBox
        Me.txtEPFCodeNo = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtContractorbussNature = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtWorkCarriedThoroughContractor = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.sprOfficeDetails = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprOfficeDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label54 = New System.Windows.Forms.Label
        Me.sprPropriterDetails = New FarPoint.Win.Spread.FpSpread
        Me.sprPropriterDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtFactoryNature = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtPowerIssuingAuthority = New System.Windows.Forms.TextBox
        Me.txtSanctionesPowerLoad = New System.Windows.Forms.TextBox
        Me.txtPowerConnectionNo = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtLicIssuedUnder2m = New System.Windows.Forms.TextBox
        Me.txtPowerUsedOrNot = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtNoofPersona = New System.Windows.Forms.TextBox
        Me.OtherTaxIssuingAuthority = New System.Windows.Forms.TextBox
        Me.txtCentralTaxIssuingAuthority = New System.Windows.Forms.TextBox
        Me.txtSalesIssuingAuthority = New System.Windows.Forms.TextBox
        Me.txtCommercialIssuingAuthority = New System.Windows.Forms.TextBox
        Me.mskOtherTaxDate = New System.Windows.Forms.MaskedTextBox
        Me.mskCentralTaxNo = New System.Windows.Forms.MaskedTextBox
        Me.mskSalesTaxDate = New System.Windows.Forms.MaskedTextBox
        Me.mskCommercialTaxNo = New System.Windows.Forms.MaskedTextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtLicIssuingAuthority = New System.Windows.Forms.TextBox
        Me.mskLicDate = New System.Windows.Forms.MaskedTextBox
        Me.txtFactoryLicNo = New System.Windows.Forms.TextBox
        Me.txtUnderFactoryReg = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.mskCommencementDate = New System.Windows.Forms.MaskedTextBox
        Me.txtnatureOfWork = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtITtan = New System.Windows.Forms.TextBox
        Me.txtITPAN = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtBankName3 = New System.Windows.Forms.TextBox
        Me.txtBankName2 = New System.Windows.Forms.TextBox
        Me.txtBankName1 = New System.Windows.Forms.TextBox
        Me.txtAccNo3 = New System.Windows.Forms.TextBox
        Me.txtAccNo2 = New System.Windows.Forms.TextBox
        Me.txtAccNo1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtEarClosingDate = New System.Windows.Forms.TextBox
        Me.txtESICode = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtEsttOwned = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtHudbastNo = New System.Windows.Forms.TextBox
        Me.txtTaluka = New System.Windows.Forms.TextBox
        Me.txtTown = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.txtMunicipalWard = New System.Windows.Forms.TextBox
        Me.txtDistrict = New System.Windows.Forms.TextBox
        Me.txtState = New System.Windows.Forms.TextBox
        Me.txtEmailAddr = New System.Windows.Forms.TextBox
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.txtTelephoneNo = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtPINCode = New System.Windows.Forms.TextBox
        Me.txtAddr3 = New System.Windows.Forms.TextBox
        Me.txtAddr2 = New System.Windows.Forms.TextBox
        Me.txtAddr1 = New System.Windows.Forms.TextBox
        Me.txtFactoryName = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPoliceStation = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ExportSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        CType(Me.sprwages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprwages_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprNoofEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprNoofEmployees_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOfficeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprOfficeDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPropriterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPropriterDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(284, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Employer's Registration Form"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(327, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "(Regulation 10-B)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "* Employer's Code No"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(229, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "1. Name of the Factory/Establishment"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(345, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "2. Complete Postal Address of the Factory/Establishment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(222, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "4. Location of Factory/Establishment"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "3. (a) Telephone No., if any"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "(b) Fax No., if any"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 191)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "(c) E-mail address, if any"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtVerificationPlace)
        Me.Panel1.Controls.Add(Me.mskVerificationDate)
        Me.Panel1.Controls.Add(Me.txtEmployerCode)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtVerificationDesignation)
        Me.Panel1.Controls.Add(Me.txtVerificationName)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.mskFirstDate)
        Me.Panel1.Controls.Add(Me.Label61)
        Me.Panel1.Controls.Add(Me.sprwages)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.sprNoofEmployees)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.txtEPFissuingAuthority)
        Me.Panel1.Controls.Add(Me.txtEPFCodeNo)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.txtContractorbussNature)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.txtWorkCarriedThoroughContractor)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.sprOfficeDetails)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.sprPropriterDetails)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.txtFactoryNature)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Controls.Add(Me.txtPowerIssuingAuthority)
        Me.Panel1.Controls.Add(Me.txtSanctionesPowerLoad)
        Me.Panel1.Controls.Add(Me.txtPowerConnectionNo)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.txtLicIssuedUnder2m)
        Me.Panel1.Controls.Add(Me.txtPowerUsedOrNot)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.txtNoofPersona)
        Me.Panel1.Controls.Add(Me.OtherTaxIssuingAuthority)
        Me.Panel1.Controls.Add(Me.txtCentralTaxIssuingAuthority)
        Me.Panel1.Controls.Add(Me.txtSalesIssuingAuthority)
        Me.Panel1.Controls.Add(Me.txtCommercialIssuingAuthority)
        Me.Panel1.Controls.Add(Me.mskOtherTaxDate)
        Me.Panel1.Controls.Add(Me.mskCentralTaxNo)
        Me.Panel1.Controls.Add(Me.mskSalesTaxDate)
        Me.Panel1.Controls.Add(Me.mskCommercialTaxNo)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.txtLicIssuingAuthority)
        Me.Panel1.Controls.Add(Me.mskLicDate)
        Me.Panel1.Controls.Add(Me.txtFactoryLicNo)
        Me.Panel1.Controls.Add(Me.txtUnderFactoryReg)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.mskCommencementDate)
        Me.Panel1.Controls.Add(Me.txtnatureOfWork)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtITtan)
        Me.Panel1.Controls.Add(Me.txtITPAN)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.txtBankName3)
        Me.Panel1.Controls.Add(Me.txtBankName2)
        Me.Panel1.Controls.Add(Me.txtBankName1)
        Me.Panel1.Controls.Add(Me.txtAccNo3)
        Me.Panel1.Controls.Add(Me.txtAccNo2)
        Me.Panel1.Controls.Add(Me.txtAccNo1)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtEarClosingDate)
        Me.Panel1.Controls.Add(Me.txtESICode)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtEsttOwned)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.txtHudbastNo)
        Me.Panel1.Controls.Add(Me.txtTaluka)
        Me.Panel1.Controls.Add(Me.txtTown)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.txtMunicipalWard)
        Me.Panel1.Controls.Add(Me.txtDistrict)
        Me.Panel1.Controls.Add(Me.txtState)
        Me.Panel1.Controls.Add(Me.txtEmailAddr)
        Me.Panel1.Controls.Add(Me.txtFaxNo)
        Me.Panel1.Controls.Add(Me.txtTelephoneNo)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtPINCode)
        Me.Panel1.Controls.Add(Me.txtAddr3)
        Me.Panel1.Controls.Add(Me.txtAddr2)
        Me.Panel1.Controls.Add(Me.txtAddr1)
        Me.Panel1.Controls.Add(Me.txtFactoryName)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtPoliceStation)
        Me.Panel1.Controls.Add(Me.Label14)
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
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 680)
        Me.Panel1.TabIndex = 3
        '
        'txtVerificationPlace
        '
        Me.txtVerificationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationPlace.Location = New System.Drawing.Point(92, 2266)
        Me.txtVerificationPlace.Name = "txtVerificationPlace"
        Me.txtVerificationPlace.Size = New System.Drawing.Size(83, 21)
        Me.txtVerificationPlace.TabIndex = 58
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerificationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVerificationDate.Location = New System.Drawing.Point(92, 2239)
        Me.mskVerificationDate.Mask = "00/00/0000"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(83, 21)
        Me.mskVerificationDate.TabIndex = 57
        Me.mskVerificationDate.ValidatingType = GetType(Date)
        '
        'txtEmployerCode
        '
        Me.txtEmployerCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerCode.Location = New System.Drawing.Point(369, 2)
        Me.txtEmployerCode.Name = "txtEmployerCode"
        Me.txtEmployerCode.Size = New System.Drawing.Size(365, 21)
        Me.txtEmployerCode.TabIndex = 0
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(237, 2294)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(369, 16)
        Me.Label67.TabIndex = 125
        Me.Label67.Text = "(should be signed by principal employer U/S 2(17) of ESI Act)"
        '
        'txtVerificationDesignation
        '
        Me.txtVerificationDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationDesignation.Location = New System.Drawing.Point(384, 2262)
        Me.txtVerificationDesignation.Name = "txtVerificationDesignation"
        Me.txtVerificationDesignation.Size = New System.Drawing.Size(209, 21)
        Me.txtVerificationDesignation.TabIndex = 60
        '
        'txtVerificationName
        '
        Me.txtVerificationName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationName.Location = New System.Drawing.Point(384, 2237)
        Me.txtVerificationName.Name = "txtVerificationName"
        Me.txtVerificationName.Size = New System.Drawing.Size(209, 21)
        Me.txtVerificationName.TabIndex = 59
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(247, 2264)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(134, 16)
        Me.Label66.TabIndex = 122
        Me.Label66.Text = "Designation with seal"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(247, 2239)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(131, 16)
        Me.Label65.TabIndex = 121
        Me.Label65.Text = "Name and Signature"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(37, 2264)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(49, 16)
        Me.Label64.TabIndex = 120
        Me.Label64.Text = "Place :"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(37, 2239)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(49, 16)
        Me.Label63.TabIndex = 119
        Me.Label63.Text = "Date   :"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(37, 2178)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(582, 48)
        Me.Label62.TabIndex = 118
        Me.Label62.Text = resources.GetString("Label62.Text")
        '
        'mskFirstDate
        '
        Me.mskFirstDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFirstDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFirstDate.Location = New System.Drawing.Point(447, 2111)
        Me.mskFirstDate.Mask = "00/00/0000"
        Me.mskFirstDate.Name = "mskFirstDate"
        Me.mskFirstDate.Size = New System.Drawing.Size(146, 21)
        Me.mskFirstDate.TabIndex = 56
        Me.mskFirstDate.ValidatingType = GetType(Date)
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(6, 2113)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(296, 48)
        Me.Label61.TabIndex = 116
        Me.Label61.Text = "18. Give first date since when 10/20** " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      or " & _
            "more coverable employees under ESI Act, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      were employe" & _
            "d for wages"
        '
        'sprwages
        '
        Me.sprwages.About = "3.0.2004.2005"
        Me.sprwages.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, To employees employed directly by the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Principal Employer"
        Me.sprwages.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprwages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprwages.EditModeReplace = True
        Me.sprwages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprwages.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprwages.Location = New System.Drawing.Point(30, 1995)
        Me.sprwages.Name = "sprwages"
        Me.sprwages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprwages.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprwages_Sheet1})
        Me.sprwages.Size = New System.Drawing.Size(563, 104)
        Me.sprwages.TabIndex = 55
        TipAppearance20.BackColor = System.Drawing.SystemColors.Info
        TipAppearance20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprwages.TextTipAppearance = TipAppearance20
        Me.sprwages.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprwages_Sheet1
        '
        Me.sprwages_Sheet1.Reset()
        Me.sprwages_Sheet1.SheetName = "Sheet1"
        Me.sprwages_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprwages_Sheet1.ColumnCount = 3
        Me.sprwages_Sheet1.ColumnHeader.RowCount = 2
        Me.sprwages_Sheet1.RowCount = 2
        TextCellType9.Multiline = True
        Me.sprwages_Sheet1.Cells.Get(0, 0).CellType = TextCellType9
        Me.sprwages_Sheet1.Cells.Get(0, 0).Value = "To employees employed directly by the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Principal Employer"
        TextCellType10.Multiline = True
        Me.sprwages_Sheet1.Cells.Get(1, 0).CellType = TextCellType10
        Me.sprwages_Sheet1.Cells.Get(1, 0).Value = "To employees employed through " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Immediate employer/contractor"
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total Wages"
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Wages paid to employees drawing wages Rs. 10,000/- or less"
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Male"
        Me.sprwages_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Female"
        Me.sprwages_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprwages_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprwages_Sheet1.ColumnHeader.Rows.Get(1).Height = 11.0!
        Me.sprwages_Sheet1.Columns.Get(0).Locked = True
        Me.sprwages_Sheet1.Columns.Get(0).Width = 235.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.FixedPoint = False
        NumberCellType3.MinimumValue = 0
        Me.sprwages_Sheet1.Columns.Get(1).CellType = NumberCellType3
        Me.sprwages_Sheet1.Columns.Get(1).Label = "Male"
        Me.sprwages_Sheet1.Columns.Get(1).Width = 90.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.FixedPoint = False
        NumberCellType4.MinimumValue = 0
        Me.sprwages_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.sprwages_Sheet1.Columns.Get(2).Label = "Female"
        Me.sprwages_Sheet1.Columns.Get(2).Width = 201.0!
        Me.sprwages_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprwages_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        CType(Me.sprwages_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprwages_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprwages_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprwages_Sheet1.Rows.Get(0).Height = 36.0!
        Me.sprwages_Sheet1.Rows.Get(1).Height = 35.0!
        Me.sprwages_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprwages_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprwages_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(6, 1976)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(277, 16)
        Me.Label60.TabIndex = 114
        Me.Label60.Text = "17. Total wages paid in the preceeding month"
        '
        'sprNoofEmployees
        '
        Me.sprNoofEmployees.About = "3.0.2004.2005"
        Me.sprNoofEmployees.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, Employed directly by the Principal employer"
        Me.sprNoofEmployees.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNoofEmployees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprNoofEmployees.EditModeReplace = True
        Me.sprNoofEmployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNoofEmployees.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprNoofEmployees.Location = New System.Drawing.Point(30, 1836)
        Me.sprNoofEmployees.Name = "sprNoofEmployees"
        Me.sprNoofEmployees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprNoofEmployees.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprNoofEmployees_Sheet1})
        Me.sprNoofEmployees.Size = New System.Drawing.Size(640, 127)
        Me.sprNoofEmployees.TabIndex = 54
        TipAppearance21.BackColor = System.Drawing.SystemColors.Info
        TipAppearance21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprNoofEmployees.TextTipAppearance = TipAppearance21
        Me.sprNoofEmployees.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprNoofEmployees_Sheet1
        '
        Me.sprNoofEmployees_Sheet1.Reset()
        Me.sprNoofEmployees_Sheet1.SheetName = "Sheet1"
        Me.sprNoofEmployees_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprNoofEmployees_Sheet1.ColumnCount = 7
        Me.sprNoofEmployees_Sheet1.ColumnHeader.RowCount = 2
        Me.sprNoofEmployees_Sheet1.RowCount = 3
        Me.sprNoofEmployees_Sheet1.Cells.Get(0, 0).Value = "Employed directly by the Principal employer"
        Me.sprNoofEmployees_Sheet1.Cells.Get(1, 0).Value = "Through Immediate employer/contractor"
        Me.sprNoofEmployees_Sheet1.Cells.Get(2, 0).Value = "Total"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "As on Date"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 3
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total No. of Employees"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 3
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "No. of employees drawing"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Male"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Female"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Total"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Male"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Female"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Total"
        Me.sprNoofEmployees_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprNoofEmployees_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNoofEmployees_Sheet1.Columns.Get(0).Locked = True
        Me.sprNoofEmployees_Sheet1.Columns.Get(0).Width = 242.0!
        NumberCellType5.FixedPoint = False
        NumberCellType5.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(1).CellType = NumberCellType5
        Me.sprNoofEmployees_Sheet1.Columns.Get(1).Label = "Male"
        NumberCellType6.FixedPoint = False
        NumberCellType6.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(2).CellType = NumberCellType6
        Me.sprNoofEmployees_Sheet1.Columns.Get(2).Label = "Female"
        NumberCellType7.FixedPoint = False
        NumberCellType7.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(3).CellType = NumberCellType7
        Me.sprNoofEmployees_Sheet1.Columns.Get(3).Label = "Total"
        NumberCellType8.FixedPoint = False
        NumberCellType8.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(4).CellType = NumberCellType8
        Me.sprNoofEmployees_Sheet1.Columns.Get(4).Label = "Male"
        NumberCellType9.FixedPoint = False
        NumberCellType9.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(5).CellType = NumberCellType9
        Me.sprNoofEmployees_Sheet1.Columns.Get(5).Label = "Female"
        NumberCellType10.FixedPoint = False
        NumberCellType10.MinimumValue = 0
        Me.sprNoofEmployees_Sheet1.Columns.Get(6).CellType = NumberCellType10
        Me.sprNoofEmployees_Sheet1.Columns.Get(6).Label = "Total"
        Me.sprNoofEmployees_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprNoofEmployees_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        CType(Me.sprNoofEmployees_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprNoofEmployees_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprNoofEmployees_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprNoofEmployees_Sheet1.Rows.Get(0).Height = 27.0!
        Me.sprNoofEmployees_Sheet1.Rows.Get(1).Height = 29.0!
        Me.sprNoofEmployees_Sheet1.Rows.Get(2).Height = 29.0!
        Me.sprNoofEmployees_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprNoofEmployees_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprNoofEmployees_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(6, 1776)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(724, 48)
        Me.Label59.TabIndex = 112
        Me.Label59.Text = resources.GetString("Label59.Text")
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(27, 1743)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(163, 16)
        Me.Label58.TabIndex = 111
        Me.Label58.Text = "(If covered under EPF Act)"
        '
        'txtEPFissuingAuthority
        '
        Me.txtEPFissuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEPFissuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPFissuingAuthority.Location = New System.Drawing.Point(412, 1717)
        Me.txtEPFissuingAuthority.Name = "txtEPFissuingAuthority"
        Me.txtEPFissuingAuthority.Size = New System.Drawing.Size(202, 21)
        Me.txtEPFissuingAuthority.TabIndex = 53
        '
        'txtEPFCodeNo
        '
        Me.txtEPFCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEPFCodeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPFCodeNo.Location = New System.Drawing.Point(140, 1719)
        Me.txtEPFCodeNo.Name = "txtEPFCodeNo"
        Me.txtEPFCodeNo.Size = New System.Drawing.Size(151, 21)
        Me.txtEPFCodeNo.TabIndex = 52
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(6, 1719)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(400, 16)
        Me.Label57.TabIndex = 108
        Me.Label57.Text = "15. (a) EPF Code No.                                                         Is" & _
            "suing Authority"
        '
        'txtContractorbussNature
        '
        Me.txtContractorbussNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractorbussNature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractorbussNature.Location = New System.Drawing.Point(326, 1676)
        Me.txtContractorbussNature.Name = "txtContractorbussNature"
        Me.txtContractorbussNature.Size = New System.Drawing.Size(288, 21)
        Me.txtContractorbussNature.TabIndex = 51
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(27, 1678)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(264, 16)
        Me.Label56.TabIndex = 106
        Me.Label56.Text = "(b) If yes, give nature of such work/business"
        '
        'txtWorkCarriedThoroughContractor
        '
        Me.txtWorkCarriedThoroughContractor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorkCarriedThoroughContractor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkCarriedThoroughContractor.Location = New System.Drawing.Point(528, 1631)
        Me.txtWorkCarriedThoroughContractor.Name = "txtWorkCarriedThoroughContractor"
        Me.txtWorkCarriedThoroughContractor.Size = New System.Drawing.Size(86, 21)
        Me.txtWorkCarriedThoroughContractor.TabIndex = 50
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(6, 1631)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(516, 32)
        Me.Label55.TabIndex = 104
        Me.Label55.Text = "14. (a) Whether any work/business carried out through contractor/ immediate empl" & _
            "oyer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       (give de" & _
            "tails on a separate sheet, if required)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'sprOfficeDetails
        '
        Me.sprOfficeDetails.About = "3.0.2004.2005"
        Me.sprOfficeDetails.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprOfficeDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOfficeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprOfficeDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprOfficeDetails.EditModeReplace = True
        Me.sprOfficeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOfficeDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprOfficeDetails.Location = New System.Drawing.Point(30, 1469)
        Me.sprOfficeDetails.Name = "sprOfficeDetails"
        Me.sprOfficeDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOfficeDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOfficeDetails_Sheet1})
        Me.sprOfficeDetails.Size = New System.Drawing.Size(584, 148)
        Me.sprOfficeDetails.TabIndex = 49
        TipAppearance22.BackColor = System.Drawing.SystemColors.Info
        TipAppearance22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOfficeDetails.TextTipAppearance = TipAppearance22
        Me.sprOfficeDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRowsToolStripMenuItem, Me.DeleteRowsToolStripMenuItem, Me.PrintPreviewSheetToolStripMenuItem, Me.ExportSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 114)
        '
        'AddRowsToolStripMenuItem
        '
        Me.AddRowsToolStripMenuItem.Name = "AddRowsToolStripMenuItem"
        Me.AddRowsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AddRowsToolStripMenuItem.Text = "Add Row(s)"
        '
        'DeleteRowsToolStripMenuItem
        '
        Me.DeleteRowsToolStripMenuItem.Name = "DeleteRowsToolStripMenuItem"
        Me.DeleteRowsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DeleteRowsToolStripMenuItem.Text = "Delete Row(s)"
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print / Preview Sheet"
        '
        'sprOfficeDetails_Sheet1
        '
        Me.sprOfficeDetails_Sheet1.Reset()
        Me.sprOfficeDetails_Sheet1.SheetName = "Sheet1"
        Me.sprOfficeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprOfficeDetails_Sheet1.ColumnCount = 5
        Me.sprOfficeDetails_Sheet1.RowCount = 5
        Me.sprOfficeDetails_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Address"
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of Employees"
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Tel. No./Fax No."
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Function"
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Person responsible for day to day functioning of the office"
        Me.sprOfficeDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOfficeDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprOfficeDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOfficeDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 46.0!
        Me.sprOfficeDetails_Sheet1.Columns.Get(0).CellType = TextCellType11
        Me.sprOfficeDetails_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprOfficeDetails_Sheet1.Columns.Get(0).Label = "Address"
        Me.sprOfficeDetails_Sheet1.Columns.Get(0).Width = 157.0!
        Me.sprOfficeDetails_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprOfficeDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprOfficeDetails_Sheet1.Columns.Get(1).Label = "No. of Employees"
        Me.sprOfficeDetails_Sheet1.Columns.Get(1).Width = 76.0!
        Me.sprOfficeDetails_Sheet1.Columns.Get(2).CellType = TextCellType13
        Me.sprOfficeDetails_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprOfficeDetails_Sheet1.Columns.Get(2).Label = "Tel. No./Fax No."
        Me.sprOfficeDetails_Sheet1.Columns.Get(2).Width = 91.0!
        Me.sprOfficeDetails_Sheet1.Columns.Get(3).Label = "Function"
        Me.sprOfficeDetails_Sheet1.Columns.Get(3).Width = 84.0!
        Me.sprOfficeDetails_Sheet1.Columns.Get(4).Label = "Person responsible for day to day functioning of the office"
        Me.sprOfficeDetails_Sheet1.Columns.Get(4).Width = 139.0!
        CType(Me.sprOfficeDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprOfficeDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOfficeDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprOfficeDetails_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOfficeDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOfficeDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprOfficeDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOfficeDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprOfficeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(6, 1417)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(441, 48)
        Me.Label54.TabIndex = 102
        Me.Label54.Text = resources.GetString("Label54.Text")
        '
        'sprPropriterDetails
        '
        Me.sprPropriterDetails.About = "3.0.2004.2005"
        Me.sprPropriterDetails.AccessibleDescription = "sprSubBranchList, Sheet1, Row 0, Column 0, "
        Me.sprPropriterDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPropriterDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPropriterDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPropriterDetails.EditModeReplace = True
        Me.sprPropriterDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPropriterDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPropriterDetails.Location = New System.Drawing.Point(30, 1273)
        Me.sprPropriterDetails.Name = "sprPropriterDetails"
        Me.sprPropriterDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPropriterDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPropriterDetails_Sheet1})
        Me.sprPropriterDetails.Size = New System.Drawing.Size(544, 141)
        Me.sprPropriterDetails.TabIndex = 48
        TipAppearance23.BackColor = System.Drawing.SystemColors.Info
        TipAppearance23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance23.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPropriterDetails.TextTipAppearance = TipAppearance23
        Me.sprPropriterDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprPropriterDetails_Sheet1
        '
        Me.sprPropriterDetails_Sheet1.Reset()
        Me.sprPropriterDetails_Sheet1.SheetName = "Sheet1"
        Me.sprPropriterDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPropriterDetails_Sheet1.ColumnCount = 3
        Me.sprPropriterDetails_Sheet1.RowCount = 5
        Me.sprPropriterDetails_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprPropriterDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprPropriterDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Designation"
        Me.sprPropriterDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Address"
        Me.sprPropriterDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPropriterDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPropriterDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPropriterDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 39.0!
        Me.sprPropriterDetails_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.sprPropriterDetails_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPropriterDetails_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprPropriterDetails_Sheet1.Columns.Get(0).Width = 189.0!
        Me.sprPropriterDetails_Sheet1.Columns.Get(1).CellType = TextCellType15
        Me.sprPropriterDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPropriterDetails_Sheet1.Columns.Get(1).Label = "Designation"
        Me.sprPropriterDetails_Sheet1.Columns.Get(1).Width = 109.0!
        Me.sprPropriterDetails_Sheet1.Columns.Get(2).CellType = TextCellType16
        Me.sprPropriterDetails_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPropriterDetails_Sheet1.Columns.Get(2).Label = "Address"
        Me.sprPropriterDetails_Sheet1.Columns.Get(2).Width = 209.0!
        CType(Me.sprPropriterDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPropriterDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPropriterDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPropriterDetails_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPropriterDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPropriterDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPropriterDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPropriterDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprPropriterDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(27, 1215)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(416, 48)
        Me.Label53.TabIndex = 100
        Me.Label53.Text = "(b) Give name, present and permanent residential address of present" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Proprietor/Managing " & _
            "Director, Directors/Managing Partner, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Partners/Secretary of the Co-op" & _
            "erative Society " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtFactoryNature
        '
        Me.txtFactoryNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactoryNature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactoryNature.Location = New System.Drawing.Point(550, 1157)
        Me.txtFactoryNature.Name = "txtFactoryNature"
        Me.txtFactoryNature.Size = New System.Drawing.Size(184, 21)
        Me.txtFactoryNature.TabIndex = 47
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 1154)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(465, 48)
        Me.Label52.TabIndex = 98
        Me.Label52.Text = resources.GetString("Label52.Text")
        '
        'txtPowerIssuingAuthority
        '
        Me.txtPowerIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPowerIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerIssuingAuthority.Location = New System.Drawing.Point(550, 1130)
        Me.txtPowerIssuingAuthority.Name = "txtPowerIssuingAuthority"
        Me.txtPowerIssuingAuthority.Size = New System.Drawing.Size(185, 21)
        Me.txtPowerIssuingAuthority.TabIndex = 46
        '
        'txtSanctionesPowerLoad
        '
        Me.txtSanctionesPowerLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSanctionesPowerLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSanctionesPowerLoad.Location = New System.Drawing.Point(398, 1130)
        Me.txtSanctionesPowerLoad.Name = "txtSanctionesPowerLoad"
        Me.txtSanctionesPowerLoad.Size = New System.Drawing.Size(146, 21)
        Me.txtSanctionesPowerLoad.TabIndex = 45
        '
        'txtPowerConnectionNo
        '
        Me.txtPowerConnectionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPowerConnectionNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerConnectionNo.Location = New System.Drawing.Point(301, 1130)
        Me.txtPowerConnectionNo.Name = "txtPowerConnectionNo"
        Me.txtPowerConnectionNo.Size = New System.Drawing.Size(74, 21)
        Me.txtPowerConnectionNo.TabIndex = 44
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(27, 1111)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(709, 16)
        Me.Label51.TabIndex = 94
        Me.Label51.Text = "(c) Power connection                                                        No.   " & _
            "                Sanctioned Power load                                Issuing Author" & _
            "ity"
        '
        'txtLicIssuedUnder2m
        '
        Me.txtLicIssuedUnder2m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicIssuedUnder2m.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicIssuedUnder2m.Location = New System.Drawing.Point(388, 1063)
        Me.txtLicIssuedUnder2m.Name = "txtLicIssuedUnder2m"
        Me.txtLicIssuedUnder2m.Size = New System.Drawing.Size(348, 21)
        Me.txtLicIssuedUnder2m.TabIndex = 43
        '
        'txtPowerUsedOrNot
        '
        Me.txtPowerUsedOrNot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPowerUsedOrNot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerUsedOrNot.Location = New System.Drawing.Point(388, 1020)
        Me.txtPowerUsedOrNot.Name = "txtPowerUsedOrNot"
        Me.txtPowerUsedOrNot.Size = New System.Drawing.Size(348, 21)
        Me.txtPowerUsedOrNot.TabIndex = 42
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(27, 1063)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(348, 32)
        Me.Label50.TabIndex = 91
        Me.Label50.Text = "(b) In case of factory whether Licence issued unde section" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2(m)(i) or 2(m)(ii) of th" & _
            "e Factories Act, 1948"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 1022)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(383, 32)
        Me.Label49.TabIndex = 90
        Me.Label49.Text = "11. (a) Whether power is used for  manufacturing process as per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       sectio" & _
            "n 2(k) of the Factories Act, if so, since when" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtNoofPersona
        '
        Me.txtNoofPersona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoofPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoofPersona.Location = New System.Drawing.Point(388, 963)
        Me.txtNoofPersona.Name = "txtNoofPersona"
        Me.txtNoofPersona.Size = New System.Drawing.Size(348, 21)
        Me.txtNoofPersona.TabIndex = 41
        '
        'OtherTaxIssuingAuthority
        '
        Me.OtherTaxIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OtherTaxIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherTaxIssuingAuthority.Location = New System.Drawing.Point(594, 933)
        Me.OtherTaxIssuingAuthority.Name = "OtherTaxIssuingAuthority"
        Me.OtherTaxIssuingAuthority.Size = New System.Drawing.Size(141, 21)
        Me.OtherTaxIssuingAuthority.TabIndex = 40
        '
        'txtCentralTaxIssuingAuthority
        '
        Me.txtCentralTaxIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCentralTaxIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCentralTaxIssuingAuthority.Location = New System.Drawing.Point(594, 906)
        Me.txtCentralTaxIssuingAuthority.Name = "txtCentralTaxIssuingAuthority"
        Me.txtCentralTaxIssuingAuthority.Size = New System.Drawing.Size(141, 21)
        Me.txtCentralTaxIssuingAuthority.TabIndex = 38
        '
        'txtSalesIssuingAuthority
        '
        Me.txtSalesIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesIssuingAuthority.Location = New System.Drawing.Point(594, 879)
        Me.txtSalesIssuingAuthority.Name = "txtSalesIssuingAuthority"
        Me.txtSalesIssuingAuthority.Size = New System.Drawing.Size(141, 21)
        Me.txtSalesIssuingAuthority.TabIndex = 36
        '
        'txtCommercialIssuingAuthority
        '
        Me.txtCommercialIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCommercialIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommercialIssuingAuthority.Location = New System.Drawing.Point(594, 851)
        Me.txtCommercialIssuingAuthority.Name = "txtCommercialIssuingAuthority"
        Me.txtCommercialIssuingAuthority.Size = New System.Drawing.Size(141, 21)
        Me.txtCommercialIssuingAuthority.TabIndex = 34
        '
        'mskOtherTaxDate
        '
        Me.mskOtherTaxDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskOtherTaxDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskOtherTaxDate.Location = New System.Drawing.Point(492, 933)
        Me.mskOtherTaxDate.Mask = "00/00/0000"
        Me.mskOtherTaxDate.Name = "mskOtherTaxDate"
        Me.mskOtherTaxDate.Size = New System.Drawing.Size(96, 21)
        Me.mskOtherTaxDate.TabIndex = 39
        Me.mskOtherTaxDate.ValidatingType = GetType(Date)
        '
        'mskCentralTaxNo
        '
        Me.mskCentralTaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCentralTaxNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCentralTaxNo.Location = New System.Drawing.Point(492, 906)
        Me.mskCentralTaxNo.Mask = "00/00/0000"
        Me.mskCentralTaxNo.Name = "mskCentralTaxNo"
        Me.mskCentralTaxNo.Size = New System.Drawing.Size(96, 21)
        Me.mskCentralTaxNo.TabIndex = 37
        Me.mskCentralTaxNo.ValidatingType = GetType(Date)
        '
        'mskSalesTaxDate
        '
        Me.mskSalesTaxDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskSalesTaxDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskSalesTaxDate.Location = New System.Drawing.Point(492, 879)
        Me.mskSalesTaxDate.Mask = "00/00/0000"
        Me.mskSalesTaxDate.Name = "mskSalesTaxDate"
        Me.mskSalesTaxDate.Size = New System.Drawing.Size(96, 21)
        Me.mskSalesTaxDate.TabIndex = 35
        Me.mskSalesTaxDate.ValidatingType = GetType(Date)
        '
        'mskCommercialTaxNo
        '
        Me.mskCommercialTaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCommercialTaxNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCommercialTaxNo.Location = New System.Drawing.Point(492, 851)
        Me.mskCommercialTaxNo.Mask = "00/00/0000"
        Me.mskCommercialTaxNo.Name = "mskCommercialTaxNo"
        Me.mskCommercialTaxNo.Size = New System.Drawing.Size(96, 21)
        Me.mskCommercialTaxNo.TabIndex = 33
        Me.mskCommercialTaxNo.ValidatingType = GetType(Date)
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(387, 930)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 16)
        Me.Label48.TabIndex = 80
        Me.Label48.Text = "(iv)"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(387, 906)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(25, 16)
        Me.Label47.TabIndex = 79
        Me.Label47.Text = "(iii)"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(387, 879)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 16)
        Me.Label46.TabIndex = 78
        Me.Label46.Text = "(ii)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(387, 853)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(19, 16)
        Me.Label45.TabIndex = 77
        Me.Label45.Text = "(i)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(19, 963)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(201, 48)
        Me.Label44.TabIndex = 76
        Me.Label44.Text = "(d) Maximum No. of persons that " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     can be employed on an" & _
            "y one" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     day, as per Licence" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(47, 930)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(135, 16)
        Me.Label43.TabIndex = 75
        Me.Label43.Text = "(iv) Any other Tax No."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(48, 906)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(158, 16)
        Me.Label42.TabIndex = 74
        Me.Label42.Text = "(iii) Central Sales Tax No."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(51, 879)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(144, 16)
        Me.Label41.TabIndex = 73
        Me.Label41.Text = "(ii) State Sales Tax No."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(53, 853)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(144, 16)
        Me.Label40.TabIndex = 72
        Me.Label40.Text = "(i) Commercial Tax No."
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(630, 818)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(104, 16)
        Me.Label39.TabIndex = 71
        Me.Label39.Text = "Issuing Authority"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(528, 818)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 16)
        Me.Label38.TabIndex = 70
        Me.Label38.Text = "Date"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(387, 818)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 16)
        Me.Label37.TabIndex = 69
        Me.Label37.Text = "No."
        '
        'txtLicIssuingAuthority
        '
        Me.txtLicIssuingAuthority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicIssuingAuthority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicIssuingAuthority.Location = New System.Drawing.Point(594, 752)
        Me.txtLicIssuingAuthority.Name = "txtLicIssuingAuthority"
        Me.txtLicIssuingAuthority.Size = New System.Drawing.Size(141, 21)
        Me.txtLicIssuingAuthority.TabIndex = 32
        '
        'mskLicDate
        '
        Me.mskLicDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskLicDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskLicDate.Location = New System.Drawing.Point(492, 752)
        Me.mskLicDate.Mask = "00/00/0000"
        Me.mskLicDate.Name = "mskLicDate"
        Me.mskLicDate.Size = New System.Drawing.Size(96, 21)
        Me.mskLicDate.TabIndex = 31
        Me.mskLicDate.ValidatingType = GetType(Date)
        '
        'txtFactoryLicNo
        '
        Me.txtFactoryLicNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactoryLicNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactoryLicNo.Location = New System.Drawing.Point(369, 752)
        Me.txtFactoryLicNo.Name = "txtFactoryLicNo"
        Me.txtFactoryLicNo.Size = New System.Drawing.Size(103, 21)
        Me.txtFactoryLicNo.TabIndex = 30
        '
        'txtUnderFactoryReg
        '
        Me.txtUnderFactoryReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnderFactoryReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnderFactoryReg.Location = New System.Drawing.Point(512, 705)
        Me.txtUnderFactoryReg.Name = "txtUnderFactoryReg"
        Me.txtUnderFactoryReg.Size = New System.Drawing.Size(222, 21)
        Me.txtUnderFactoryReg.TabIndex = 29
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(19, 819)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(241, 16)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "(c) Please give whichever is applicable" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(22, 729)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(720, 80)
        Me.Label35.TabIndex = 63
        Me.Label35.Text = resources.GetString("Label35.Text")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(0, 705)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(507, 16)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "10. (a) Whether registered under Factories/Shop and  Estt. Other Act (Please spec" & _
            "ify)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'mskCommencementDate
        '
        Me.mskCommencementDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCommencementDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCommencementDate.Location = New System.Drawing.Point(588, 669)
        Me.mskCommencementDate.Mask = "00/00/0000"
        Me.mskCommencementDate.Name = "mskCommencementDate"
        Me.mskCommencementDate.Size = New System.Drawing.Size(146, 21)
        Me.mskCommencementDate.TabIndex = 28
        Me.mskCommencementDate.ValidatingType = GetType(Date)
        '
        'txtnatureOfWork
        '
        Me.txtnatureOfWork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnatureOfWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnatureOfWork.Location = New System.Drawing.Point(388, 643)
        Me.txtnatureOfWork.Name = "txtnatureOfWork"
        Me.txtnatureOfWork.Size = New System.Drawing.Size(346, 21)
        Me.txtnatureOfWork.TabIndex = 27
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(0, 674)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(249, 16)
        Me.Label33.TabIndex = 59
        Me.Label33.Text = "9. Date of commencement of factory/Estt."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(1, 648)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(260, 16)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "8. Exact nature of work/business carried on"
        '
        'txtITtan
        '
        Me.txtITtan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITtan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtITtan.Location = New System.Drawing.Point(388, 618)
        Me.txtITtan.Name = "txtITtan"
        Me.txtITtan.Size = New System.Drawing.Size(346, 21)
        Me.txtITtan.TabIndex = 26
        '
        'txtITPAN
        '
        Me.txtITPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtITPAN.Location = New System.Drawing.Point(388, 594)
        Me.txtITPAN.Name = "txtITPAN"
        Me.txtITPAN.Size = New System.Drawing.Size(346, 21)
        Me.txtITPAN.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(13, 617)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(204, 16)
        Me.Label31.TabIndex = 55
        Me.Label31.Text = "(b) Income Tax Ward/Circle/Area"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(1, 594)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(192, 16)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "7. (a) Income Tax PAN/GIR No."
        '
        'txtBankName3
        '
        Me.txtBankName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName3.Location = New System.Drawing.Point(388, 564)
        Me.txtBankName3.Name = "txtBankName3"
        Me.txtBankName3.Size = New System.Drawing.Size(346, 21)
        Me.txtBankName3.TabIndex = 24
        '
        'txtBankName2
        '
        Me.txtBankName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName2.Location = New System.Drawing.Point(388, 540)
        Me.txtBankName2.Name = "txtBankName2"
        Me.txtBankName2.Size = New System.Drawing.Size(346, 21)
        Me.txtBankName2.TabIndex = 22
        '
        'txtBankName1
        '
        Me.txtBankName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName1.Location = New System.Drawing.Point(388, 517)
        Me.txtBankName1.Name = "txtBankName1"
        Me.txtBankName1.Size = New System.Drawing.Size(346, 21)
        Me.txtBankName1.TabIndex = 20
        '
        'txtAccNo3
        '
        Me.txtAccNo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccNo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccNo3.Location = New System.Drawing.Point(196, 563)
        Me.txtAccNo3.Name = "txtAccNo3"
        Me.txtAccNo3.Size = New System.Drawing.Size(122, 21)
        Me.txtAccNo3.TabIndex = 23
        '
        'txtAccNo2
        '
        Me.txtAccNo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccNo2.Location = New System.Drawing.Point(196, 540)
        Me.txtAccNo2.Name = "txtAccNo2"
        Me.txtAccNo2.Size = New System.Drawing.Size(122, 21)
        Me.txtAccNo2.TabIndex = 21
        '
        'txtAccNo1
        '
        Me.txtAccNo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccNo1.Location = New System.Drawing.Point(196, 517)
        Me.txtAccNo1.Name = "txtAccNo1"
        Me.txtAccNo1.Size = New System.Drawing.Size(122, 21)
        Me.txtAccNo1.TabIndex = 19
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(350, 565)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 16)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "(3)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(350, 542)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 16)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "(2)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(350, 517)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 16)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "(1)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(80, 565)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 16)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "(c) Account No."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(80, 542)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(99, 16)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "(b) Account No."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(80, 517)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 16)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "(a) Account No."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 490)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(526, 16)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "6.               (a)  Details of Bank A/c                                    " & _
            "               (b) Name of Bank and Branch"
        '
        'txtEarClosingDate
        '
        Me.txtEarClosingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEarClosingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEarClosingDate.Location = New System.Drawing.Point(369, 429)
        Me.txtEarClosingDate.Name = "txtEarClosingDate"
        Me.txtEarClosingDate.Size = New System.Drawing.Size(365, 21)
        Me.txtEarClosingDate.TabIndex = 18
        '
        'txtESICode
        '
        Me.txtESICode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESICode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESICode.Location = New System.Drawing.Point(369, 405)
        Me.txtESICode.Name = "txtESICode"
        Me.txtESICode.Size = New System.Drawing.Size(365, 21)
        Me.txtESICode.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(22, 455)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(695, 16)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "(iii) Terms and conditions under which property acquired/taken on lease (enclose " & _
            "copy of agreement/relevant deed)."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 430)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(310, 16)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "(ii) Date from which earlier factory/estt. closed down"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(26, 407)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(209, 16)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "(i) ESI Code No., if covered earlier"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(14, 379)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(470, 16)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "(b) If hired or there is a change in the name of Unit/ownership, please indicate " & _
            ":-"
        '
        'txtEsttOwned
        '
        Me.txtEsttOwned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttOwned.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttOwned.Location = New System.Drawing.Point(417, 351)
        Me.txtEsttOwned.Name = "txtEsttOwned"
        Me.txtEsttOwned.Size = New System.Drawing.Size(317, 21)
        Me.txtEsttOwned.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(1, 353)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(411, 16)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "5. (a) Whether the building/premises of factory/Estt. is owned or hired"
        '
        'txtHudbastNo
        '
        Me.txtHudbastNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHudbastNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHudbastNo.Location = New System.Drawing.Point(250, 322)
        Me.txtHudbastNo.Name = "txtHudbastNo"
        Me.txtHudbastNo.Size = New System.Drawing.Size(132, 21)
        Me.txtHudbastNo.TabIndex = 15
        '
        'txtTaluka
        '
        Me.txtTaluka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaluka.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaluka.Location = New System.Drawing.Point(612, 301)
        Me.txtTaluka.Name = "txtTaluka"
        Me.txtTaluka.Size = New System.Drawing.Size(123, 21)
        Me.txtTaluka.TabIndex = 14
        '
        'txtTown
        '
        Me.txtTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTown.Location = New System.Drawing.Point(612, 274)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(123, 21)
        Me.txtTown.TabIndex = 12
        '
        'TextBox12
        '
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(250, 297)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(132, 21)
        Me.TextBox12.TabIndex = 13
        '
        'txtMunicipalWard
        '
        Me.txtMunicipalWard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMunicipalWard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipalWard.Location = New System.Drawing.Point(250, 272)
        Me.txtMunicipalWard.Name = "txtMunicipalWard"
        Me.txtMunicipalWard.Size = New System.Drawing.Size(132, 21)
        Me.txtMunicipalWard.TabIndex = 11
        '
        'txtDistrict
        '
        Me.txtDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrict.Location = New System.Drawing.Point(612, 247)
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.Size = New System.Drawing.Size(123, 21)
        Me.txtDistrict.TabIndex = 10
        '
        'txtState
        '
        Me.txtState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(250, 247)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(132, 21)
        Me.txtState.TabIndex = 9
        '
        'txtEmailAddr
        '
        Me.txtEmailAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailAddr.Location = New System.Drawing.Point(369, 186)
        Me.txtEmailAddr.Name = "txtEmailAddr"
        Me.txtEmailAddr.Size = New System.Drawing.Size(365, 21)
        Me.txtEmailAddr.TabIndex = 8
        '
        'txtFaxNo
        '
        Me.txtFaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFaxNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNo.Location = New System.Drawing.Point(369, 161)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(365, 21)
        Me.txtFaxNo.TabIndex = 7
        '
        'txtTelephoneNo
        '
        Me.txtTelephoneNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelephoneNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephoneNo.Location = New System.Drawing.Point(369, 137)
        Me.txtTelephoneNo.Name = "txtTelephoneNo"
        Me.txtTelephoneNo.Size = New System.Drawing.Size(365, 21)
        Me.txtTelephoneNo.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(285, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 32)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "PIN Code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtPINCode
        '
        Me.txtPINCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPINCode.Location = New System.Drawing.Point(369, 114)
        Me.txtPINCode.Name = "txtPINCode"
        Me.txtPINCode.Size = New System.Drawing.Size(365, 21)
        Me.txtPINCode.TabIndex = 5
        '
        'txtAddr3
        '
        Me.txtAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr3.Location = New System.Drawing.Point(369, 92)
        Me.txtAddr3.Name = "txtAddr3"
        Me.txtAddr3.Size = New System.Drawing.Size(365, 21)
        Me.txtAddr3.TabIndex = 4
        '
        'txtAddr2
        '
        Me.txtAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr2.Location = New System.Drawing.Point(369, 70)
        Me.txtAddr2.Name = "txtAddr2"
        Me.txtAddr2.Size = New System.Drawing.Size(365, 21)
        Me.txtAddr2.TabIndex = 3
        '
        'txtAddr1
        '
        Me.txtAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr1.Location = New System.Drawing.Point(369, 48)
        Me.txtAddr1.Name = "txtAddr1"
        Me.txtAddr1.Size = New System.Drawing.Size(365, 21)
        Me.txtAddr1.TabIndex = 2
        '
        'txtFactoryName
        '
        Me.txtFactoryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactoryName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactoryName.Location = New System.Drawing.Point(369, 24)
        Me.txtFactoryName.Name = "txtFactoryName"
        Me.txtFactoryName.Size = New System.Drawing.Size(365, 21)
        Me.txtFactoryName.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 321)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(233, 16)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "(f) Revenue Demarcation/Hudbast No"
        '
        'txtPoliceStation
        '
        Me.txtPoliceStation.AutoSize = True
        Me.txtPoliceStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoliceStation.Location = New System.Drawing.Point(15, 296)
        Me.txtPoliceStation.Name = "txtPoliceStation"
        Me.txtPoliceStation.Size = New System.Drawing.Size(109, 16)
        Me.txtPoliceStation.TabIndex = 14
        Me.txtPoliceStation.Text = "(e) Police Station"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(387, 302)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 16)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "(Taluka/Tahsil)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(387, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(218, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "(d) Name of Town/Revenue Village"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 271)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "(c) Municipality/Ward"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(387, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "(b) District"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 247)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "(a) State"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.lblDeductorName)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 73)
        Me.Panel2.TabIndex = 4
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblDeductorName.Location = New System.Drawing.Point(312, 51)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(141, 16)
        Me.lblDeductorName.TabIndex = 91
        Me.lblDeductorName.Text = "* Employer's Code No"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.BlueViolet
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(178, 48)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 90
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatAppearance.BorderColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(121, 48)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 89
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatAppearance.BorderColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(64, 48)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 88
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.BlueViolet
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(7, 48)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 87
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ExportSheetToolStripMenuItem
        '
        Me.ExportSheetToolStripMenuItem.Name = "ExportSheetToolStripMenuItem"
        Me.ExportSheetToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExportSheetToolStripMenuItem.Text = "Export Sheet"
        '
        'frmESICEmployerRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmESICEmployerRegistration"
        Me.Text = "Employer's ESIC Registration Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprwages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprwages_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNoofEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNoofEmployees_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOfficeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprOfficeDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPropriterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPropriterDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
