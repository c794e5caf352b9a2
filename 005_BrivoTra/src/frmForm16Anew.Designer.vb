<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm16Anew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblDeductee = New System.Windows.Forms.Label()
        Me.cboDeductee = New System.Windows.Forms.ComboBox()
        Me.lblDeducteePAN = New System.Windows.Forms.Label()
        Me.txtDeducteePAN = New System.Windows.Forms.TextBox()
        Me.lblDeducteeAddr = New System.Windows.Forms.Label()
        Me.txtDeducteeAddr = New System.Windows.Forms.TextBox()
        Me.lblCITAddr = New System.Windows.Forms.Label()
        Me.txtCITAddr = New System.Windows.Forms.TextBox()
        Me.lblCITCity = New System.Windows.Forms.Label()
        Me.txtCITCity = New System.Windows.Forms.TextBox()
        Me.lblCITPin = New System.Windows.Forms.Label()
        Me.txtCITPin = New System.Windows.Forms.TextBox()
        Me.lblAssessmentYear = New System.Windows.Forms.Label()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.lblPeriodFrom = New System.Windows.Forms.Label()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblPeriodTo = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.lblAmountInWords = New System.Windows.Forms.Label()
        Me.txtAmountInWords = New System.Windows.Forms.TextBox()
        Me.lblFullName = New System.Windows.Forms.Label()
        Me.txtFullName = New System.Windows.Forms.TextBox()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblDateVer = New System.Windows.Forms.Label()
        Me.mskDateVer = New System.Windows.Forms.MaskedTextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprCertificates = New FarPoint.Win.Spread.FpSpread()
        Me.sprCertificates_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprCertificates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCertificates_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.lblDeductee)
        Me.Panel1.Controls.Add(Me.cboDeductee)
        Me.Panel1.Controls.Add(Me.lblDeducteePAN)
        Me.Panel1.Controls.Add(Me.txtDeducteePAN)
        Me.Panel1.Controls.Add(Me.lblDeducteeAddr)
        Me.Panel1.Controls.Add(Me.txtDeducteeAddr)
        Me.Panel1.Controls.Add(Me.lblCITAddr)
        Me.Panel1.Controls.Add(Me.txtCITAddr)
        Me.Panel1.Controls.Add(Me.lblCITCity)
        Me.Panel1.Controls.Add(Me.txtCITCity)
        Me.Panel1.Controls.Add(Me.lblCITPin)
        Me.Panel1.Controls.Add(Me.txtCITPin)
        Me.Panel1.Controls.Add(Me.lblAssessmentYear)
        Me.Panel1.Controls.Add(Me.cboAssessmentYear)
        Me.Panel1.Controls.Add(Me.lblPeriodFrom)
        Me.Panel1.Controls.Add(Me.mskPeriodFrom)
        Me.Panel1.Controls.Add(Me.lblPeriodTo)
        Me.Panel1.Controls.Add(Me.mskPeriodTo)
        Me.Panel1.Controls.Add(Me.lblAmountInWords)
        Me.Panel1.Controls.Add(Me.txtAmountInWords)
        Me.Panel1.Controls.Add(Me.lblFullName)
        Me.Panel1.Controls.Add(Me.txtFullName)
        Me.Panel1.Controls.Add(Me.lblDesignation)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.lblPlace)
        Me.Panel1.Controls.Add(Me.txtPlace)
        Me.Panel1.Controls.Add(Me.lblDateVer)
        Me.Panel1.Controls.Add(Me.mskDateVer)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 300)
        Me.Panel1.TabIndex = 0
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblHeading.Location = New System.Drawing.Point(4, 2)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(890, 20)
        Me.lblHeading.TabIndex = 40
        Me.lblHeading.Text = "Form No. 16A"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDeductee
        '
        Me.lblDeductee.AutoSize = True
        Me.lblDeductee.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductee.Location = New System.Drawing.Point(4, 30)
        Me.lblDeductee.Name = "lblDeductee"
        Me.lblDeductee.Size = New System.Drawing.Size(120, 13)
        Me.lblDeductee.Text = "Deductee"
        '
        'cboDeductee
        '
        Me.cboDeductee.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDeductee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductee.FormattingEnabled = True
        Me.cboDeductee.Location = New System.Drawing.Point(4, 45)
        Me.cboDeductee.Name = "cboDeductee"
        Me.cboDeductee.Size = New System.Drawing.Size(260, 20)
        Me.cboDeductee.TabIndex = 0
        '
        'lblDeducteePAN
        '
        Me.lblDeducteePAN.AutoSize = True
        Me.lblDeducteePAN.BackColor = System.Drawing.Color.Transparent
        Me.lblDeducteePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeducteePAN.Location = New System.Drawing.Point(280, 30)
        Me.lblDeducteePAN.Name = "lblDeducteePAN"
        Me.lblDeducteePAN.Size = New System.Drawing.Size(120, 13)
        Me.lblDeducteePAN.Text = "Deductee PAN"
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.Location = New System.Drawing.Point(280, 45)
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(100, 20)
        Me.txtDeducteePAN.TabIndex = 1
        '
        'lblDeducteeAddr
        '
        Me.lblDeducteeAddr.AutoSize = True
        Me.lblDeducteeAddr.BackColor = System.Drawing.Color.Transparent
        Me.lblDeducteeAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeducteeAddr.Location = New System.Drawing.Point(4, 68)
        Me.lblDeducteeAddr.Name = "lblDeducteeAddr"
        Me.lblDeducteeAddr.Size = New System.Drawing.Size(120, 13)
        Me.lblDeducteeAddr.Text = "Deductee Address"
        '
        'txtDeducteeAddr
        '
        Me.txtDeducteeAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddr.Location = New System.Drawing.Point(4, 83)
        Me.txtDeducteeAddr.Name = "txtDeducteeAddr"
        Me.txtDeducteeAddr.Size = New System.Drawing.Size(560, 20)
        Me.txtDeducteeAddr.TabIndex = 2
        '
        'lblCITAddr
        '
        Me.lblCITAddr.AutoSize = True
        Me.lblCITAddr.BackColor = System.Drawing.Color.Transparent
        Me.lblCITAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCITAddr.Location = New System.Drawing.Point(4, 106)
        Me.lblCITAddr.Name = "lblCITAddr"
        Me.lblCITAddr.Size = New System.Drawing.Size(120, 13)
        Me.lblCITAddr.Text = "CIT (TDS) Address"
        '
        'txtCITAddr
        '
        Me.txtCITAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddr.Location = New System.Drawing.Point(4, 121)
        Me.txtCITAddr.Name = "txtCITAddr"
        Me.txtCITAddr.Size = New System.Drawing.Size(260, 20)
        Me.txtCITAddr.TabIndex = 3
        '
        'lblCITCity
        '
        Me.lblCITCity.AutoSize = True
        Me.lblCITCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCITCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCITCity.Location = New System.Drawing.Point(280, 106)
        Me.lblCITCity.Name = "lblCITCity"
        Me.lblCITCity.Size = New System.Drawing.Size(120, 13)
        Me.lblCITCity.Text = "City"
        '
        'txtCITCity
        '
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Location = New System.Drawing.Point(280, 121)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCITCity.TabIndex = 4
        '
        'lblCITPin
        '
        Me.lblCITPin.AutoSize = True
        Me.lblCITPin.BackColor = System.Drawing.Color.Transparent
        Me.lblCITPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCITPin.Location = New System.Drawing.Point(416, 106)
        Me.lblCITPin.Name = "lblCITPin"
        Me.lblCITPin.Size = New System.Drawing.Size(120, 13)
        Me.lblCITPin.Text = "PIN"
        '
        'txtCITPin
        '
        Me.txtCITPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITPin.Location = New System.Drawing.Point(416, 121)
        Me.txtCITPin.Name = "txtCITPin"
        Me.txtCITPin.Size = New System.Drawing.Size(70, 20)
        Me.txtCITPin.TabIndex = 5
        '
        'lblAssessmentYear
        '
        Me.lblAssessmentYear.AutoSize = True
        Me.lblAssessmentYear.BackColor = System.Drawing.Color.Transparent
        Me.lblAssessmentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssessmentYear.Location = New System.Drawing.Point(4, 144)
        Me.lblAssessmentYear.Name = "lblAssessmentYear"
        Me.lblAssessmentYear.Size = New System.Drawing.Size(120, 13)
        Me.lblAssessmentYear.Text = "Assessment Year"
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAssessmentYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssessmentYear.FormattingEnabled = True
        Me.cboAssessmentYear.Location = New System.Drawing.Point(4, 159)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(90, 20)
        Me.cboAssessmentYear.TabIndex = 6
        '
        'lblPeriodFrom
        '
        Me.lblPeriodFrom.AutoSize = True
        Me.lblPeriodFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodFrom.Location = New System.Drawing.Point(140, 144)
        Me.lblPeriodFrom.Name = "lblPeriodFrom"
        Me.lblPeriodFrom.Size = New System.Drawing.Size(120, 13)
        Me.lblPeriodFrom.Text = "Period From"
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Location = New System.Drawing.Point(140, 159)
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(80, 20)
        Me.mskPeriodFrom.TabIndex = 7
        '
        'lblPeriodTo
        '
        Me.lblPeriodTo.AutoSize = True
        Me.lblPeriodTo.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodTo.Location = New System.Drawing.Point(276, 144)
        Me.lblPeriodTo.Name = "lblPeriodTo"
        Me.lblPeriodTo.Size = New System.Drawing.Size(120, 13)
        Me.lblPeriodTo.Text = "Period To"
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Location = New System.Drawing.Point(276, 159)
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(80, 20)
        Me.mskPeriodTo.TabIndex = 8
        '
        'lblAmountInWords
        '
        Me.lblAmountInWords.AutoSize = True
        Me.lblAmountInWords.BackColor = System.Drawing.Color.Transparent
        Me.lblAmountInWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountInWords.Location = New System.Drawing.Point(4, 182)
        Me.lblAmountInWords.Name = "lblAmountInWords"
        Me.lblAmountInWords.Size = New System.Drawing.Size(120, 13)
        Me.lblAmountInWords.Text = "Amount in Words"
        '
        'txtAmountInWords
        '
        Me.txtAmountInWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountInWords.Location = New System.Drawing.Point(4, 197)
        Me.txtAmountInWords.Name = "txtAmountInWords"
        Me.txtAmountInWords.Size = New System.Drawing.Size(560, 20)
        Me.txtAmountInWords.TabIndex = 9
        '
        'lblFullName
        '
        Me.lblFullName.AutoSize = True
        Me.lblFullName.BackColor = System.Drawing.Color.Transparent
        Me.lblFullName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullName.Location = New System.Drawing.Point(4, 220)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(120, 13)
        Me.lblFullName.Text = "Verified by"
        '
        'txtFullName
        '
        Me.txtFullName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullName.Location = New System.Drawing.Point(4, 235)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(200, 20)
        Me.txtFullName.TabIndex = 10
        '
        'lblDesignation
        '
        Me.lblDesignation.AutoSize = True
        Me.lblDesignation.BackColor = System.Drawing.Color.Transparent
        Me.lblDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignation.Location = New System.Drawing.Point(220, 220)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(120, 13)
        Me.lblDesignation.Text = "Designation"
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Location = New System.Drawing.Point(220, 235)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(140, 20)
        Me.txtDesignation.TabIndex = 11
        '
        'lblPlace
        '
        Me.lblPlace.AutoSize = True
        Me.lblPlace.BackColor = System.Drawing.Color.Transparent
        Me.lblPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlace.Location = New System.Drawing.Point(376, 220)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(120, 13)
        Me.lblPlace.Text = "Place"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Location = New System.Drawing.Point(376, 235)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(100, 20)
        Me.txtPlace.TabIndex = 12
        '
        'lblDateVer
        '
        Me.lblDateVer.AutoSize = True
        Me.lblDateVer.BackColor = System.Drawing.Color.Transparent
        Me.lblDateVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateVer.Location = New System.Drawing.Point(512, 220)
        Me.lblDateVer.Name = "lblDateVer"
        Me.lblDateVer.Size = New System.Drawing.Size(120, 13)
        Me.lblDateVer.Text = "Date"
        '
        'mskDateVer
        '
        Me.mskDateVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateVer.Mask = "##/##/####"
        Me.mskDateVer.Location = New System.Drawing.Point(512, 235)
        Me.mskDateVer.Name = "mskDateVer"
        Me.mskDateVer.Size = New System.Drawing.Size(80, 20)
        Me.mskDateVer.TabIndex = 13
        '
        'btnNew
        '
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnNew.Location = New System.Drawing.Point(4, 266)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(68, 23)
        Me.btnNew.TabIndex = 14
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(76, 266)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 23)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(148, 266)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(68, 23)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(220, 266)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(133, 23)
        Me.btnPrint.TabIndex = 17
        Me.btnPrint.Text = "&Print Certificates"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(357, 266)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprCertificates
        '
        Me.sprCertificates.AccessibleDescription = ""
        Me.sprCertificates.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCertificates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCertificates.Location = New System.Drawing.Point(0, 300)
        Me.sprCertificates.Name = "sprCertificates"
        Me.sprCertificates.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCertificates_Sheet1})
        Me.sprCertificates.Size = New System.Drawing.Size(900, 260)
        Me.sprCertificates.TabIndex = 19
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCertificates.TextTipAppearance = TipAppearance1
        '
        'sprCertificates_Sheet1
        '
        Me.sprCertificates_Sheet1.Reset()
        Me.sprCertificates_Sheet1.SheetName = "Sheet1"
        Me.sprCertificates_Sheet1.ColumnCount = 6
        Me.sprCertificates_Sheet1.RowCount = 0
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Sr. No."
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deductee"
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PAN"
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Assessment Year"
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Period From"
        Me.sprCertificates_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Period To"
        Me.sprCertificates_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCertificates_Sheet1.Columns.Get(0).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(0).Width = 50.0!
        Me.sprCertificates_Sheet1.Columns.Get(1).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(1).Width = 260.0!
        Me.sprCertificates_Sheet1.Columns.Get(2).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprCertificates_Sheet1.Columns.Get(3).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprCertificates_Sheet1.Columns.Get(4).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(4).Width = 90.0!
        Me.sprCertificates_Sheet1.Columns.Get(5).Locked = True
        Me.sprCertificates_Sheet1.Columns.Get(5).Width = 90.0!
        Me.sprCertificates_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCertificates_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprCertificates_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCertificates_Sheet1.Rows.Default.Height = 22.0!
        Me.sprCertificates_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmForm16Anew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.sprCertificates)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmForm16Anew"
        Me.Text = "Form No. 16A"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprCertificates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCertificates_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblDeductee As System.Windows.Forms.Label
    Friend WithEvents cboDeductee As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeducteePAN As System.Windows.Forms.Label
    Friend WithEvents txtDeducteePAN As System.Windows.Forms.TextBox
    Friend WithEvents lblDeducteeAddr As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblCITAddr As System.Windows.Forms.Label
    Friend WithEvents txtCITAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblCITCity As System.Windows.Forms.Label
    Friend WithEvents txtCITCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCITPin As System.Windows.Forms.Label
    Friend WithEvents txtCITPin As System.Windows.Forms.TextBox
    Friend WithEvents lblAssessmentYear As System.Windows.Forms.Label
    Friend WithEvents cboAssessmentYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodFrom As System.Windows.Forms.Label
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblPeriodTo As System.Windows.Forms.Label
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblAmountInWords As System.Windows.Forms.Label
    Friend WithEvents txtAmountInWords As System.Windows.Forms.TextBox
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblDateVer As System.Windows.Forms.Label
    Friend WithEvents mskDateVer As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprCertificates As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCertificates_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
