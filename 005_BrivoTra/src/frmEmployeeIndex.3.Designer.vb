Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim MaskCellType3 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        grpEmpResidentialAddr.Controls.Add(Me.Label102)
        grpEmpResidentialAddr.Controls.Add(Me.Label101)
        grpEmpResidentialAddr.Controls.Add(Me.Label100)
        grpEmpResidentialAddr.Controls.Add(Me.Label99)
        grpEmpResidentialAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpEmpResidentialAddr.Location = New System.Drawing.Point(667, 830)
        grpEmpResidentialAddr.Margin = New System.Windows.Forms.Padding(4)
        grpEmpResidentialAddr.Name = "grpEmpResidentialAddr"
        grpEmpResidentialAddr.Padding = New System.Windows.Forms.Padding(4)
        grpEmpResidentialAddr.Size = New System.Drawing.Size(60, 42)
        grpEmpResidentialAddr.TabIndex = 228
        grpEmpResidentialAddr.TabStop = False
        grpEmpResidentialAddr.Text = "Permanent Address"
        grpEmpResidentialAddr.Visible = False

        cboEmpResState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboEmpResState.DropDownWidth = 50
        cboEmpResState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboEmpResState.FormattingEnabled = True
        cboEmpResState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        cboEmpResState.Location = New System.Drawing.Point(77, 138)
        cboEmpResState.Margin = New System.Windows.Forms.Padding(4)
        cboEmpResState.Name = "cboEmpResState"
        cboEmpResState.Size = New System.Drawing.Size(191, 25)
        cboEmpResState.TabIndex = 201
        btnCopyAddrs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnCopyAddrs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnCopyAddrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnCopyAddrs.ForeColor = System.Drawing.Color.BlueViolet
        btnCopyAddrs.Location = New System.Drawing.Point(436, 16)
        btnCopyAddrs.Margin = New System.Windows.Forms.Padding(4)
        btnCopyAddrs.Name = "btnCopyAddrs"
        btnCopyAddrs.Size = New System.Drawing.Size(117, 31)
        btnCopyAddrs.TabIndex = 40
        btnCopyAddrs.Text = "Copy Address"
        btnCopyAddrs.TextAlign = System.Drawing.ContentAlignment.TopCenter
        btnCopyAddrs.UseVisualStyleBackColor = True
        txtEmpResPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpResPin.Location = New System.Drawing.Point(351, 138)
        txtEmpResPin.Margin = New System.Windows.Forms.Padding(4)
        txtEmpResPin.Name = "txtEmpResPin"
        txtEmpResPin.Size = New System.Drawing.Size(202, 24)
        txtEmpResPin.TabIndex = 39
        txtEmpResDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpResDistrict.Location = New System.Drawing.Point(351, 111)
        txtEmpResDistrict.Margin = New System.Windows.Forms.Padding(4)
        txtEmpResDistrict.Name = "txtEmpResDistrict"
        txtEmpResDistrict.Size = New System.Drawing.Size(202, 24)
        txtEmpResDistrict.TabIndex = 37
        txtEmpresCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpresCity.Location = New System.Drawing.Point(77, 110)
        txtEmpresCity.Margin = New System.Windows.Forms.Padding(4)
        txtEmpresCity.Name = "txtEmpresCity"
        txtEmpresCity.Size = New System.Drawing.Size(190, 24)
        txtEmpresCity.TabIndex = 36
        txtEmpresAddr4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpresAddr4.Location = New System.Drawing.Point(351, 84)
        txtEmpresAddr4.Margin = New System.Windows.Forms.Padding(4)
        txtEmpresAddr4.Name = "txtEmpresAddr4"
        txtEmpresAddr4.Size = New System.Drawing.Size(202, 24)
        txtEmpresAddr4.TabIndex = 35
        txtEmpResAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpResAddr2.Location = New System.Drawing.Point(77, 82)
        txtEmpResAddr2.Margin = New System.Windows.Forms.Padding(4)
        txtEmpResAddr2.Name = "txtEmpResAddr2"
        txtEmpResAddr2.Size = New System.Drawing.Size(190, 24)
        txtEmpResAddr2.TabIndex = 34
        txtEmpResAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpResAddr3.Location = New System.Drawing.Point(351, 55)
        txtEmpResAddr3.Margin = New System.Windows.Forms.Padding(4)
        txtEmpResAddr3.Name = "txtEmpResAddr3"
        txtEmpResAddr3.Size = New System.Drawing.Size(202, 24)
        txtEmpResAddr3.TabIndex = 33
        txtEmpResAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmpResAddr1.Location = New System.Drawing.Point(77, 53)
        txtEmpResAddr1.Margin = New System.Windows.Forms.Padding(4)
        txtEmpResAddr1.Name = "txtEmpResAddr1"
        txtEmpResAddr1.Size = New System.Drawing.Size(190, 24)
        txtEmpResAddr1.TabIndex = 32
        Label106.AutoSize = True
        Label106.BackColor = System.Drawing.Color.Transparent
        Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label106.ForeColor = System.Drawing.Color.Black
        Label106.Location = New System.Drawing.Point(275, 143)
        Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label106.Name = "Label106"
        Label106.Size = New System.Drawing.Size(28, 17)
        Label106.TabIndex = 31
        Label106.Text = "Pin"
        Label105.AutoSize = True
        Label105.BackColor = System.Drawing.Color.Transparent
        Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label105.ForeColor = System.Drawing.Color.Black
        Label105.Location = New System.Drawing.Point(7, 145)
        Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label105.Name = "Label105"
        Label105.Size = New System.Drawing.Size(41, 17)
        Label105.TabIndex = 30
        Label105.Text = "State"
        Label104.AutoSize = True
        Label104.BackColor = System.Drawing.Color.Transparent
        Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label104.ForeColor = System.Drawing.Color.Black
        Label104.Location = New System.Drawing.Point(275, 113)
        Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label104.Name = "Label104"
        Label104.Size = New System.Drawing.Size(51, 17)
        Label104.TabIndex = 29
        Label104.Text = "District"
        Label103.AutoSize = True
        Label103.BackColor = System.Drawing.Color.Transparent
        Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label103.ForeColor = System.Drawing.Color.Black
        Label103.Location = New System.Drawing.Point(7, 114)
        Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label103.Name = "Label103"
        Label103.Size = New System.Drawing.Size(31, 17)
        Label103.TabIndex = 28
        Label103.Text = "City"
        Label102.AutoSize = True
        Label102.BackColor = System.Drawing.Color.Transparent
        Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.ForeColor = System.Drawing.Color.Black
        Label102.Location = New System.Drawing.Point(7, 87)
        Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(68, 17)
        Label102.TabIndex = 27
        Label102.Text = "Address2"
        Label101.AutoSize = True
        Label101.BackColor = System.Drawing.Color.Transparent
        Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.ForeColor = System.Drawing.Color.Black
        Label101.Location = New System.Drawing.Point(275, 59)
        Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(68, 17)
        Label101.TabIndex = 26
        Label101.Text = "Address3"
        Label100.AutoSize = True
        Label100.BackColor = System.Drawing.Color.Transparent
        Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label100.ForeColor = System.Drawing.Color.Black
        Label100.Location = New System.Drawing.Point(275, 89)
        Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(68, 17)
        Label100.TabIndex = 25
        Label100.Text = "Address4"
        Label99.AutoSize = True
        Label99.BackColor = System.Drawing.Color.Transparent
        Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label99.ForeColor = System.Drawing.Color.Black
        Label99.Location = New System.Drawing.Point(7, 55)
        Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label99.Name = "Label99"
        Label99.Size = New System.Drawing.Size(68, 17)
        Label99.TabIndex = 24
        Label99.Text = "Address1"
        grpPaymentModeandBankDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        grpPaymentModeandBankDetails.Controls.Add(Me.txtEmailMonths)
        grpPaymentModeandBankDetails.Controls.Add(Me.chkDoNotEmailPayslip)
        grpPaymentModeandBankDetails.Controls.Add(Me.lnlCopyPayDate)
        grpPaymentModeandBankDetails.Controls.Add(Me.Label18)
        grpPaymentModeandBankDetails.Controls.Add(Me.txtPaymentMadeOn)
        grpPaymentModeandBankDetails.Controls.Add(Me.Label13)
        grpPaymentModeandBankDetails.Controls.Add(Me.chkONHold)
        grpPaymentModeandBankDetails.Controls.Add(Me.chkbyCheque)
        grpPaymentModeandBankDetails.Controls.Add(Me.btnCancelEmpBankDetails)
        grpPaymentModeandBankDetails.Controls.Add(Me.btnSaveEmBankdetails)
        grpPaymentModeandBankDetails.Controls.Add(Me.chkByETransfer)
        grpPaymentModeandBankDetails.Controls.Add(Me.chkByCash)
        grpPaymentModeandBankDetails.Controls.Add(Me.sprEmpBankDetails)
        grpPaymentModeandBankDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpPaymentModeandBankDetails.ForeColor = System.Drawing.Color.BlueViolet
        grpPaymentModeandBankDetails.Location = New System.Drawing.Point(431, 502)
        grpPaymentModeandBankDetails.Margin = New System.Windows.Forms.Padding(4)
        grpPaymentModeandBankDetails.Name = "grpPaymentModeandBankDetails"
        grpPaymentModeandBankDetails.Padding = New System.Windows.Forms.Padding(4)
        grpPaymentModeandBankDetails.Size = New System.Drawing.Size(795, 258)
        grpPaymentModeandBankDetails.TabIndex = 229
        grpPaymentModeandBankDetails.TabStop = False
        grpPaymentModeandBankDetails.Text = "Payment Mode and Bank Details"
        grpPaymentModeandBankDetails.Visible = False
        txtEmailMonths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEmailMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtEmailMonths.Location = New System.Drawing.Point(516, 197)
        txtEmailMonths.Margin = New System.Windows.Forms.Padding(4)
        txtEmailMonths.MaxLength = 2
        txtEmailMonths.Name = "txtEmailMonths"
        txtEmailMonths.Size = New System.Drawing.Size(34, 23)
        txtEmailMonths.TabIndex = 113
        EmployeeIndexToolTip.SetToolTip(Me.txtEmailMonths, "Enter the No. of Months up to which you dont want to email the pay slip to Employ" &
        "ee from the date of joining.")
        chkDoNotEmailPayslip.AutoSize = True
        chkDoNotEmailPayslip.BackColor = System.Drawing.Color.Transparent
        chkDoNotEmailPayslip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkDoNotEmailPayslip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkDoNotEmailPayslip.ForeColor = System.Drawing.Color.Black
        chkDoNotEmailPayslip.Location = New System.Drawing.Point(311, 196)
        chkDoNotEmailPayslip.Margin = New System.Windows.Forms.Padding(4)
        chkDoNotEmailPayslip.Name = "chkDoNotEmailPayslip"
        chkDoNotEmailPayslip.Size = New System.Drawing.Size(432, 22)
        chkDoNotEmailPayslip.TabIndex = 112
        chkDoNotEmailPayslip.Text = "Do not e-Mail Pay slip till           month(s) from the joining date."
        EmployeeIndexToolTip.SetToolTip(Me.chkDoNotEmailPayslip, "Tick if you don't want to e-Mail the Monthly Slip to selected Employee till some " &
        "specific no. of months.")
        chkDoNotEmailPayslip.UseVisualStyleBackColor = False
        lnlCopyPayDate.AutoSize = True
        lnlCopyPayDate.BackColor = System.Drawing.Color.Transparent
        lnlCopyPayDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lnlCopyPayDate.LinkColor = System.Drawing.Color.Blue
        lnlCopyPayDate.Location = New System.Drawing.Point(7, 223)
        lnlCopyPayDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lnlCopyPayDate.Name = "lnlCopyPayDate"
        lnlCopyPayDate.Size = New System.Drawing.Size(253, 18)
        lnlCopyPayDate.TabIndex = 111
        lnlCopyPayDate.TabStop = True
        lnlCopyPayDate.Text = "Copy Payment Day for all Employees"
        EmployeeIndexToolTip.SetToolTip(Me.lnlCopyPayDate, "Click here to save the above payment date for all Employees.")

        Label18.AutoSize = True
        Label18.BackColor = System.Drawing.Color.Transparent
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.Black
        Label18.Location = New System.Drawing.Point(184, 197)
        Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(110, 18)
        Label18.TabIndex = 110
        Label18.Text = "of every month."
        txtPaymentMadeOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtPaymentMadeOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtPaymentMadeOn.Location = New System.Drawing.Point(149, 194)
        txtPaymentMadeOn.Margin = New System.Windows.Forms.Padding(4)
        txtPaymentMadeOn.MaxLength = 2
        txtPaymentMadeOn.Name = "txtPaymentMadeOn"
        txtPaymentMadeOn.Size = New System.Drawing.Size(31, 23)
        txtPaymentMadeOn.TabIndex = 109
        EmployeeIndexToolTip.SetToolTip(Me.txtPaymentMadeOn, "Date on which Payment is made to Employee in each month. (Ex. 10 or 15 )")
        Label13.AutoSize = True
        Label13.BackColor = System.Drawing.Color.Transparent
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.ForeColor = System.Drawing.Color.Black
        Label13.Location = New System.Drawing.Point(3, 194)
        Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(131, 18)
        Label13.TabIndex = 108
        Label13.Text = "Payment Made On"
        chkONHold.AutoSize = True
        chkONHold.BackColor = System.Drawing.Color.Transparent
        chkONHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkONHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkONHold.ForeColor = System.Drawing.Color.BlueViolet
        chkONHold.Location = New System.Drawing.Point(675, 14)
        chkONHold.Margin = New System.Windows.Forms.Padding(4)
        chkONHold.Name = "chkONHold"
        chkONHold.Size = New System.Drawing.Size(78, 21)
        chkONHold.TabIndex = 75
        chkONHold.Text = "On Hold"
        chkONHold.UseVisualStyleBackColor = False
        chkbyCheque.AutoSize = True
        chkbyCheque.BackColor = System.Drawing.Color.Transparent
        chkbyCheque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkbyCheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkbyCheque.ForeColor = System.Drawing.Color.BlueViolet
        chkbyCheque.Location = New System.Drawing.Point(433, 14)
        chkbyCheque.Margin = New System.Windows.Forms.Padding(4)
        chkbyCheque.Name = "chkbyCheque"
        chkbyCheque.Size = New System.Drawing.Size(95, 21)
        chkbyCheque.TabIndex = 30
        chkbyCheque.Text = "By Cheque"
        chkbyCheque.UseVisualStyleBackColor = False
        btnCancelEmpBankDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnCancelEmpBankDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnCancelEmpBankDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnCancelEmpBankDetails.ForeColor = System.Drawing.Color.BlueViolet
        btnCancelEmpBankDetails.Location = New System.Drawing.Point(667, 225)
        btnCancelEmpBankDetails.Margin = New System.Windows.Forms.Padding(4)
        btnCancelEmpBankDetails.Name = "btnCancelEmpBankDetails"
        btnCancelEmpBankDetails.Size = New System.Drawing.Size(105, 31)
        btnCancelEmpBankDetails.TabIndex = 74
        btnCancelEmpBankDetails.Text = "&Cancel"
        EmployeeIndexToolTip.SetToolTip(Me.btnCancelEmpBankDetails, "Exit from Employee Bank Details.")
        btnCancelEmpBankDetails.UseVisualStyleBackColor = True
        btnSaveEmBankdetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnSaveEmBankdetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnSaveEmBankdetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSaveEmBankdetails.ForeColor = System.Drawing.Color.BlueViolet
        btnSaveEmBankdetails.Location = New System.Drawing.Point(544, 225)
        btnSaveEmBankdetails.Margin = New System.Windows.Forms.Padding(4)
        btnSaveEmBankdetails.Name = "btnSaveEmBankdetails"
        btnSaveEmBankdetails.Size = New System.Drawing.Size(105, 31)
        btnSaveEmBankdetails.TabIndex = 73
        btnSaveEmBankdetails.Text = "&OK"
        EmployeeIndexToolTip.SetToolTip(Me.btnSaveEmBankdetails, "Save the Bank Details")
        btnSaveEmBankdetails.UseVisualStyleBackColor = True
        chkByETransfer.AutoSize = True
        chkByETransfer.BackColor = System.Drawing.Color.Transparent
        chkByETransfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkByETransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkByETransfer.ForeColor = System.Drawing.Color.BlueViolet
        chkByETransfer.Location = New System.Drawing.Point(556, 14)
        chkByETransfer.Margin = New System.Windows.Forms.Padding(4)
        chkByETransfer.Name = "chkByETransfer"
        chkByETransfer.Size = New System.Drawing.Size(94, 21)
        chkByETransfer.TabIndex = 31
        chkByETransfer.Text = "E-Transfer"
        chkByETransfer.UseVisualStyleBackColor = False
        chkByCash.AutoSize = True
        chkByCash.BackColor = System.Drawing.Color.Transparent
        chkByCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkByCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkByCash.ForeColor = System.Drawing.Color.BlueViolet
        chkByCash.Location = New System.Drawing.Point(328, 14)
        chkByCash.Margin = New System.Windows.Forms.Padding(4)
        chkByCash.Name = "chkByCash"
        chkByCash.Size = New System.Drawing.Size(78, 21)
        chkByCash.TabIndex = 29
        chkByCash.Text = "By Cash"
        chkByCash.UseVisualStyleBackColor = False
        sprEmpBankDetails.About = "3.0.2004.2005"
        sprEmpBankDetails.AccessibleDescription = "sprEmpBankDetails, Sheet1, Row 0, Column 0, "
        sprEmpBankDetails.BackColor = System.Drawing.Color.Transparent
        sprEmpBankDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        sprEmpBankDetails.ContextMenuStrip = Me.cnxtSpread
        sprEmpBankDetails.EditModeReplace = True
        sprEmpBankDetails.Location = New System.Drawing.Point(4, 41)
        sprEmpBankDetails.Margin = New System.Windows.Forms.Padding(4)
        sprEmpBankDetails.Name = "sprEmpBankDetails"
        sprEmpBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprEmpBankDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmpBankDetails_Sheet1})
        sprEmpBankDetails.Size = New System.Drawing.Size(769, 151)
        sprEmpBankDetails.TabIndex = 32
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        sprEmpBankDetails.TextTipAppearance = TipAppearance2
        EmployeeIndexToolTip.SetToolTip(Me.sprEmpBankDetails, "Employee Bank Details")
        sprEmpBankDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        sprEmpBankDetails_Sheet1.Reset()
        sprEmpBankDetails_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprEmpBankDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprEmpBankDetails_Sheet1.ColumnCount = 12
        sprEmpBankDetails_Sheet1.RowCount = 5
        sprEmpBankDetails_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprEmpBankDetails_Sheet1.Cells.Get(0, 7).CellType = CheckBoxCellType1
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name Of Bank"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch Name"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Account Type"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "BSR Code (7 Digit)"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "MICR Code (9 Digit)"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ECS"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Account No."
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "In which Bank you want to transfer Salary"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "BSR Code (7 digits)"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "MICR Code (9 Digits)"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "ECS"
        sprEmpBankDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "IFSC Code (11 Character)"
        sprEmpBankDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprEmpBankDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprEmpBankDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        sprEmpBankDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        sprEmpBankDetails_Sheet1.Columns.Get(0).Label = "Name Of Bank"
        sprEmpBankDetails_Sheet1.Columns.Get(0).Width = 104.0!
        sprEmpBankDetails_Sheet1.Columns.Get(1).Label = "Branch Name"
        sprEmpBankDetails_Sheet1.Columns.Get(1).Width = 106.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType4.Editable = True
        ComboBoxCellType4.Items = New String() {"Saving", "Current"}
        sprEmpBankDetails_Sheet1.Columns.Get(2).CellType = ComboBoxCellType4
        sprEmpBankDetails_Sheet1.Columns.Get(2).Label = "Account Type"
        sprEmpBankDetails_Sheet1.Columns.Get(2).Width = 51.0!
        sprEmpBankDetails_Sheet1.Columns.Get(3).Label = "BSR Code (7 Digit)"
        sprEmpBankDetails_Sheet1.Columns.Get(3).Visible = False
        sprEmpBankDetails_Sheet1.Columns.Get(3).Width = 67.0!
        sprEmpBankDetails_Sheet1.Columns.Get(4).Label = "MICR Code (9 Digit)"
        sprEmpBankDetails_Sheet1.Columns.Get(4).Visible = False
        sprEmpBankDetails_Sheet1.Columns.Get(4).Width = 70.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        sprEmpBankDetails_Sheet1.Columns.Get(5).CellType = ComboBoxCellType5
        sprEmpBankDetails_Sheet1.Columns.Get(5).Label = "ECS"
        sprEmpBankDetails_Sheet1.Columns.Get(5).Visible = False
        sprEmpBankDetails_Sheet1.Columns.Get(5).Width = 37.0!
        sprEmpBankDetails_Sheet1.Columns.Get(6).CellType = TextCellType11
        sprEmpBankDetails_Sheet1.Columns.Get(6).Label = "Account No."
        sprEmpBankDetails_Sheet1.Columns.Get(6).Width = 83.0!
        sprEmpBankDetails_Sheet1.Columns.Get(7).CellType = CheckBoxCellType2
        sprEmpBankDetails_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprEmpBankDetails_Sheet1.Columns.Get(7).Label = "In which Bank you want to transfer Salary"
        sprEmpBankDetails_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEmpBankDetails_Sheet1.Columns.Get(7).Width = 131.0!
        TextCellType12.MaxLength = 7
        sprEmpBankDetails_Sheet1.Columns.Get(8).CellType = TextCellType12
        sprEmpBankDetails_Sheet1.Columns.Get(8).Label = "BSR Code (7 digits)"
        sprEmpBankDetails_Sheet1.Columns.Get(8).Width = 70.0!
        TextCellType13.MaxLength = 9
        sprEmpBankDetails_Sheet1.Columns.Get(9).CellType = TextCellType13
        sprEmpBankDetails_Sheet1.Columns.Get(9).Label = "MICR Code (9 Digits)"
        sprEmpBankDetails_Sheet1.Columns.Get(9).Width = 79.0!
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType6.Items = New String() {"Y", "N"}
        sprEmpBankDetails_Sheet1.Columns.Get(10).CellType = ComboBoxCellType6
        sprEmpBankDetails_Sheet1.Columns.Get(10).Label = "ECS"
        TextCellType14.MaxLength = 11
        sprEmpBankDetails_Sheet1.Columns.Get(11).CellType = TextCellType14
        sprEmpBankDetails_Sheet1.Columns.Get(11).Label = "IFSC Code (11 Character)"
        sprEmpBankDetails_Sheet1.Columns.Get(11).Width = 109.0!
        sprEmpBankDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        sprEmpBankDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprEmpBankDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprEmpBankDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprEmpBankDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprEmpBankDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        sprEmpBankDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        sprEmpBankDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        pnlEmployeeOtherInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlEmployeeOtherInfo.Controls.Add(Me.grpRecruitementDetails)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label22)
        pnlEmployeeOtherInfo.Controls.Add(Me.lblMaerialSupplied)
        pnlEmployeeOtherInfo.Controls.Add(Me.grpPreviousEmployementDetails)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label37)
        pnlEmployeeOtherInfo.Controls.Add(Me.txtWorkProfile)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label30)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label56)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label55)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label54)
        pnlEmployeeOtherInfo.Controls.Add(Me.Label53)
        pnlEmployeeOtherInfo.Controls.Add(Me.lblRecruitementDetails)
        pnlEmployeeOtherInfo.Controls.Add(Me.lblEmergencyDetails)
        pnlEmployeeOtherInfo.Controls.Add(Me.lblPreviousEmployement)
        pnlEmployeeOtherInfo.Controls.Add(Me.lblQualificationDetails)
        pnlEmployeeOtherInfo.Controls.Add(Me.Panel4)
        pnlEmployeeOtherInfo.Controls.Add(Me.btnEmployeeOtherCancel)
        pnlEmployeeOtherInfo.Controls.Add(Me.btnSaveEmployeeOtherInfo)
        pnlEmployeeOtherInfo.Controls.Add(Me.txtProjectWork)
        pnlEmployeeOtherInfo.Controls.Add(Me.grpMaerialSupplied)
        pnlEmployeeOtherInfo.Controls.Add(Me.grpEmergencyInfo)
        pnlEmployeeOtherInfo.Controls.Add(Me.grpEducationalInfo)
        pnlEmployeeOtherInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        pnlEmployeeOtherInfo.Location = New System.Drawing.Point(492, 833)
        pnlEmployeeOtherInfo.Margin = New System.Windows.Forms.Padding(4)
        pnlEmployeeOtherInfo.Name = "pnlEmployeeOtherInfo"
        pnlEmployeeOtherInfo.Size = New System.Drawing.Size(35, 29)
        pnlEmployeeOtherInfo.TabIndex = 230
        pnlEmployeeOtherInfo.Visible = False
        grpRecruitementDetails.BackColor = System.Drawing.Color.Transparent
        grpRecruitementDetails.Controls.Add(Me.cboContractorName)
        grpRecruitementDetails.Controls.Add(Me.cboRecruitementFrom)
        grpRecruitementDetails.Controls.Add(Me.Label1)
        grpRecruitementDetails.Controls.Add(Me.sprTrainingDetails)
        grpRecruitementDetails.Controls.Add(Me.Label12)
        grpRecruitementDetails.Controls.Add(Me.txtCommissionToAgency)
        grpRecruitementDetails.Controls.Add(Me.Label11)
        grpRecruitementDetails.Controls.Add(Me.Label6)
        grpRecruitementDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpRecruitementDetails.Location = New System.Drawing.Point(7, 50)
        grpRecruitementDetails.Margin = New System.Windows.Forms.Padding(4)
        grpRecruitementDetails.Name = "grpRecruitementDetails"
        grpRecruitementDetails.Padding = New System.Windows.Forms.Padding(4)
        grpRecruitementDetails.Size = New System.Drawing.Size(743, 255)
        grpRecruitementDetails.TabIndex = 109
        grpRecruitementDetails.TabStop = False
        grpRecruitementDetails.Text = "Recruitement and Training Details"
        cboContractorName.FormattingEnabled = True
        cboContractorName.Location = New System.Drawing.Point(316, 53)
        cboContractorName.Margin = New System.Windows.Forms.Padding(4)
        cboContractorName.Name = "cboContractorName"
        cboContractorName.Size = New System.Drawing.Size(323, 26)
        cboContractorName.TabIndex = 72
        cboRecruitementFrom.FormattingEnabled = True
        cboRecruitementFrom.Items.AddRange(New Object() {"Advertisement", "Recruitement Agency", "Contractor", "(Other Specify)"})
        cboRecruitementFrom.Location = New System.Drawing.Point(316, 22)
        cboRecruitementFrom.Margin = New System.Windows.Forms.Padding(4)
        cboRecruitementFrom.Name = "cboRecruitementFrom"
        cboRecruitementFrom.Size = New System.Drawing.Size(324, 26)
        cboRecruitementFrom.TabIndex = 71
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.ForeColor = System.Drawing.Color.Black
        Label1.Location = New System.Drawing.Point(9, 112)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(519, 18)
        Label1.TabIndex = 70
        Label1.Text = "Training Details (After joing the organisation if Employee has given the training" &
    ")"
        sprTrainingDetails.About = "3.0.2004.2005"
        sprTrainingDetails.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        sprTrainingDetails.BackColor = System.Drawing.Color.Transparent
        sprTrainingDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        sprTrainingDetails.ContextMenuStrip = Me.cnxtSpread
        sprTrainingDetails.EditModeReplace = True
        sprTrainingDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprTrainingDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        sprTrainingDetails.Location = New System.Drawing.Point(12, 138)
        sprTrainingDetails.Margin = New System.Windows.Forms.Padding(4)
        sprTrainingDetails.Name = "sprTrainingDetails"
        sprTrainingDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprTrainingDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTrainingDetails_Sheet1})
        sprTrainingDetails.Size = New System.Drawing.Size(695, 112)
        sprTrainingDetails.TabIndex = 69
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        sprTrainingDetails.TextTipAppearance = TipAppearance3
        sprTrainingDetails_Sheet1.Reset()
        sprTrainingDetails_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprTrainingDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprTrainingDetails_Sheet1.ColumnCount = 3
        sprTrainingDetails_Sheet1.RowCount = 5
        sprTrainingDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Period"
        sprTrainingDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Training Institute"
        sprTrainingDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature of Training"
        sprTrainingDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprTrainingDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprTrainingDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        sprTrainingDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        sprTrainingDetails_Sheet1.Columns.Get(0).CellType = TextCellType15
        sprTrainingDetails_Sheet1.Columns.Get(0).Label = "Period"
        sprTrainingDetails_Sheet1.Columns.Get(0).Width = 115.0!
        sprTrainingDetails_Sheet1.Columns.Get(1).CellType = TextCellType16
        sprTrainingDetails_Sheet1.Columns.Get(1).Label = "Training Institute"
        sprTrainingDetails_Sheet1.Columns.Get(1).Width = 161.0!
        TextCellType17.Multiline = True
        TextCellType17.WordWrap = True
        sprTrainingDetails_Sheet1.Columns.Get(2).CellType = TextCellType17
        sprTrainingDetails_Sheet1.Columns.Get(2).Label = "Nature of Training"
        sprTrainingDetails_Sheet1.Columns.Get(2).Width = 200.0!
        sprTrainingDetails_Sheet1.RowHeader.Columns.Default.Resizable = False
        sprTrainingDetails_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        sprTrainingDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprTrainingDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprTrainingDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprTrainingDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprTrainingDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        sprTrainingDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        sprTrainingDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Label12.AutoSize = True
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ForeColor = System.Drawing.Color.Black
        Label12.Location = New System.Drawing.Point(8, 86)
        Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(302, 18)
        Label12.TabIndex = 68
        Label12.Text = "Commission to Recruitement Agency (if any)"
        txtCommissionToAgency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCommissionToAgency.Location = New System.Drawing.Point(381, 84)
        txtCommissionToAgency.Margin = New System.Windows.Forms.Padding(4)
        txtCommissionToAgency.MaxLength = 10
        txtCommissionToAgency.Name = "txtCommissionToAgency"
        txtCommissionToAgency.Size = New System.Drawing.Size(258, 24)
        txtCommissionToAgency.TabIndex = 66
        Label11.AutoSize = True
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.Black
        Label11.Location = New System.Drawing.Point(8, 55)
        Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(187, 18)
        Label11.TabIndex = 65
        Label11.Text = "Contractor / Agency  Name"
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Black
        Label6.Location = New System.Drawing.Point(8, 28)
        Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(150, 18)
        Label6.TabIndex = 63
        Label6.Text = "Recruitement through"
        Label22.BackColor = System.Drawing.Color.Transparent
        Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ForeColor = System.Drawing.Color.Black
        Label22.Location = New System.Drawing.Point(687, 21)
        Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(1, 22)
        Label22.TabIndex = 125
        lblMaerialSupplied.AutoSize = True
        lblMaerialSupplied.BackColor = System.Drawing.Color.Transparent
        lblMaerialSupplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblMaerialSupplied.ForeColor = System.Drawing.Color.MediumBlue
        lblMaerialSupplied.Location = New System.Drawing.Point(692, 20)
        lblMaerialSupplied.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblMaerialSupplied.Name = "lblMaerialSupplied"
        lblMaerialSupplied.Size = New System.Drawing.Size(120, 18)
        lblMaerialSupplied.TabIndex = 124
        lblMaerialSupplied.Text = "Material Supplied"
        grpPreviousEmployementDetails.BackColor = System.Drawing.Color.Transparent
        grpPreviousEmployementDetails.Controls.Add(Me.sprPreviousEmployementDetails)
        grpPreviousEmployementDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpPreviousEmployementDetails.ForeColor = System.Drawing.Color.Navy
        grpPreviousEmployementDetails.Location = New System.Drawing.Point(7, 55)
        grpPreviousEmployementDetails.Margin = New System.Windows.Forms.Padding(4)
        grpPreviousEmployementDetails.Name = "grpPreviousEmployementDetails"
        grpPreviousEmployementDetails.Padding = New System.Windows.Forms.Padding(4)
        grpPreviousEmployementDetails.Size = New System.Drawing.Size(884, 245)
        grpPreviousEmployementDetails.TabIndex = 105
        grpPreviousEmployementDetails.TabStop = False
        grpPreviousEmployementDetails.Text = "Previous Employement Details"
        sprPreviousEmployementDetails.About = "3.0.2004.2005"
        sprPreviousEmployementDetails.AccessibleDescription = "sprPreviousEmployementDetails, Sheet1, Row 0, Column 0, "
        sprPreviousEmployementDetails.BackColor = System.Drawing.Color.Transparent
        sprPreviousEmployementDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        sprPreviousEmployementDetails.ContextMenuStrip = Me.cnxtSpread
        sprPreviousEmployementDetails.EditModeReplace = True
        sprPreviousEmployementDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprPreviousEmployementDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        sprPreviousEmployementDetails.Location = New System.Drawing.Point(9, 27)
        sprPreviousEmployementDetails.Margin = New System.Windows.Forms.Padding(4)
        sprPreviousEmployementDetails.Name = "sprPreviousEmployementDetails"
        sprPreviousEmployementDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprPreviousEmployementDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPreviousEmployementDetails_Sheet1})
        sprPreviousEmployementDetails.Size = New System.Drawing.Size(866, 192)
        sprPreviousEmployementDetails.TabIndex = 0
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        sprPreviousEmployementDetails.TextTipAppearance = TipAppearance5
        sprPreviousEmployementDetails_Sheet1.Reset()
        sprPreviousEmployementDetails_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprPreviousEmployementDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprPreviousEmployementDetails_Sheet1.ColumnCount = 7
        sprPreviousEmployementDetails_Sheet1.RowCount = 5
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name of Organisation"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Joing Date"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Leaving Date"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Designation"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Salary"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Reason For Leaving the Service"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Remarks"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        sprPreviousEmployementDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        sprPreviousEmployementDetails_Sheet1.Columns.Get(0).CellType = TextCellType18
        sprPreviousEmployementDetails_Sheet1.Columns.Get(0).Label = "Name of Organisation"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(0).Width = 161.0!
        MaskCellType2.Mask = "##/##/####"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(1).CellType = MaskCellType2
        sprPreviousEmployementDetails_Sheet1.Columns.Get(1).Label = "Joing Date"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(1).Width = 94.0!
        MaskCellType3.Mask = "##/##/####"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(2).CellType = MaskCellType3
        sprPreviousEmployementDetails_Sheet1.Columns.Get(2).Label = "Leaving Date"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(2).Width = 100.0!
        TextCellType19.MaxLength = 50
        sprPreviousEmployementDetails_Sheet1.Columns.Get(3).CellType = TextCellType19
        sprPreviousEmployementDetails_Sheet1.Columns.Get(3).Label = "Designation"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(3).Width = 111.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MinimumValue = 0.0R
        sprPreviousEmployementDetails_Sheet1.Columns.Get(4).CellType = NumberCellType1
        sprPreviousEmployementDetails_Sheet1.Columns.Get(4).Label = "Salary"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(4).Width = 129.0!
        TextCellType20.Multiline = True
        TextCellType20.WordWrap = True
        sprPreviousEmployementDetails_Sheet1.Columns.Get(5).CellType = TextCellType20
        sprPreviousEmployementDetails_Sheet1.Columns.Get(5).Label = "Reason For Leaving the Service"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(5).Width = 145.0!
        TextCellType21.Multiline = True
        TextCellType21.WordWrap = True
        sprPreviousEmployementDetails_Sheet1.Columns.Get(6).CellType = TextCellType21
        sprPreviousEmployementDetails_Sheet1.Columns.Get(6).Label = "Remarks"
        sprPreviousEmployementDetails_Sheet1.Columns.Get(6).Width = 202.0!
        sprPreviousEmployementDetails_Sheet1.RowHeader.Columns.Default.Resizable = False
        sprPreviousEmployementDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprPreviousEmployementDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        sprPreviousEmployementDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprPreviousEmployementDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprPreviousEmployementDetails_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        sprPreviousEmployementDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        sprPreviousEmployementDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Label37.AutoSize = True
        Label37.BackColor = System.Drawing.Color.Transparent
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.Black
        Label37.Location = New System.Drawing.Point(12, 385)
        Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(96, 18)
        Label37.TabIndex = 122
        Label37.Text = "Project Work"
        txtWorkProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtWorkProfile.Location = New System.Drawing.Point(11, 337)
        txtWorkProfile.Margin = New System.Windows.Forms.Padding(4)
        txtWorkProfile.Multiline = True
        txtWorkProfile.Name = "txtWorkProfile"
        txtWorkProfile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtWorkProfile.Size = New System.Drawing.Size(681, 41)
        txtWorkProfile.TabIndex = 121
        Label30.AutoSize = True
        Label30.BackColor = System.Drawing.Color.Transparent
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.ForeColor = System.Drawing.Color.Black
        Label30.Location = New System.Drawing.Point(12, 315)
        Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(91, 18)
        Label30.TabIndex = 120
        Label30.Text = "Work Profile"
        Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.ForeColor = System.Drawing.Color.Black
        Label56.Location = New System.Drawing.Point(4, 309)
        Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(701, 1)
        Label56.TabIndex = 119
        Label56.Text = "Recruitement through"
        Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.Color.Black
        Label55.Location = New System.Drawing.Point(531, 21)
        Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(1, 23)
        Label55.TabIndex = 118
        Label55.Text = "Recruitement through"
        Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.Color.Black
        Label54.Location = New System.Drawing.Point(343, 21)
        Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(1, 23)

    End Sub

End Class
