Imports BrivoTra.Utilities.SharedFunctions
Imports BrivoTra.Utilities.StringOperations
Imports System.Windows.Forms
Imports FarPoint.Win
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports BrivoTra.Utilities.TaxProEntities
Imports BrivoTra.Utilities.TaxProEnums
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim TipAppearance39 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeIndex))
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        '
        'cboClass
        '
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(541, 97)
        Me.cboClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(195, 25)
        Me.cboClass.TabIndex = 4
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboClass, "Employee Class / Level / Category")
        '
        'txtEAttPassword
        '
        Me.txtEAttPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEAttPassword.Location = New System.Drawing.Point(541, 338)
        Me.txtEAttPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEAttPassword.Name = "txtEAttPassword"
        Me.txtEAttPassword.Size = New System.Drawing.Size(195, 22)
        Me.txtEAttPassword.TabIndex = 35
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEAttPassword, "Passsword for Daily Attendance.")
        '
        'lblEmpPassword
        '
        Me.lblEmpPassword.AutoSize = True
        Me.lblEmpPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpPassword.ForeColor = System.Drawing.Color.Black
        Me.lblEmpPassword.Location = New System.Drawing.Point(421, 343)
        Me.lblEmpPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpPassword.Name = "lblEmpPassword"
        Me.lblEmpPassword.Size = New System.Drawing.Size(110, 17)
        Me.lblEmpPassword.TabIndex = 185
        Me.lblEmpPassword.Text = "Attendance P/w."
        '
        'lblEAddr3
        '
        Me.lblEAddr3.AutoSize = True
        Me.lblEAddr3.BackColor = System.Drawing.Color.Transparent
        Me.lblEAddr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEAddr3.ForeColor = System.Drawing.Color.Black
        Me.lblEAddr3.Location = New System.Drawing.Point(1071, 240)
        Me.lblEAddr3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEAddr3.Name = "lblEAddr3"
        Me.lblEAddr3.Size = New System.Drawing.Size(68, 17)
        Me.lblEAddr3.TabIndex = 184
        Me.lblEAddr3.Text = "Address3"
        '
        'lblEAddr2
        '
        Me.lblEAddr2.AutoSize = True
        Me.lblEAddr2.BackColor = System.Drawing.Color.Transparent
        Me.lblEAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEAddr2.ForeColor = System.Drawing.Color.Black
        Me.lblEAddr2.Location = New System.Drawing.Point(748, 239)
        Me.lblEAddr2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEAddr2.Name = "lblEAddr2"
        Me.lblEAddr2.Size = New System.Drawing.Size(68, 17)
        Me.lblEAddr2.TabIndex = 183
        Me.lblEAddr2.Text = "Address2"
        '
        'txtEmpEmail
        '
        Me.txtEmpEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpEmail.Location = New System.Drawing.Point(868, 286)
        Me.txtEmpEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpEmail.MaxLength = 75
        Me.txtEmpEmail.Name = "txtEmpEmail"
        Me.txtEmpEmail.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpEmail.TabIndex = 29
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpEmail, "E-mail Address (Max. 75 Chracters)")
        '
        'txtEmppassword
        '
        Me.txtEmppassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmppassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmppassword.Location = New System.Drawing.Point(1168, 314)
        Me.txtEmppassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmppassword.MaxLength = 25
        Me.txtEmppassword.Name = "txtEmppassword"
        Me.txtEmppassword.Size = New System.Drawing.Size(178, 23)
        Me.txtEmppassword.TabIndex = 34
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmppassword, "e-Return Password")
        '
        'lblEpassword
        '
        Me.lblEpassword.AutoSize = True
        Me.lblEpassword.BackColor = System.Drawing.Color.Transparent
        Me.lblEpassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEpassword.ForeColor = System.Drawing.Color.Black
        Me.lblEpassword.Location = New System.Drawing.Point(1071, 319)
        Me.lblEpassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEpassword.Name = "lblEpassword"
        Me.lblEpassword.Size = New System.Drawing.Size(89, 17)
        Me.lblEpassword.TabIndex = 182
        Me.lblEpassword.Text = "e-Return p/w"
        '
        'lblEEmail
        '
        Me.lblEEmail.AutoSize = True
        Me.lblEEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEEmail.Location = New System.Drawing.Point(748, 290)
        Me.lblEEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEEmail.Name = "lblEEmail"
        Me.lblEEmail.Size = New System.Drawing.Size(46, 17)
        Me.lblEEmail.TabIndex = 181
        Me.lblEEmail.Text = "e-Mail"
        '
        'txtEmpCellNo
        '
        Me.txtEmpCellNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCellNo.Location = New System.Drawing.Point(541, 313)
        Me.txtEmpCellNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpCellNo.MaxLength = 25
        Me.txtEmpCellNo.Name = "txtEmpCellNo"
        Me.txtEmpCellNo.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpCellNo.TabIndex = 32
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpCellNo, "Cell No.")
        '
        'lblECell
        '
        Me.lblECell.AutoSize = True
        Me.lblECell.BackColor = System.Drawing.Color.Transparent
        Me.lblECell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECell.ForeColor = System.Drawing.Color.Black
        Me.lblECell.Location = New System.Drawing.Point(421, 319)
        Me.lblECell.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblECell.Name = "lblECell"
        Me.lblECell.Size = New System.Drawing.Size(57, 17)
        Me.lblECell.TabIndex = 178
        Me.lblECell.Text = "Cell No."
        '
        'txtEmpPhone
        '
        Me.txtEmpPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpPhone.Location = New System.Drawing.Point(1223, 288)
        Me.txtEmpPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpPhone.MaxLength = 25
        Me.txtEmpPhone.Name = "txtEmpPhone"
        Me.txtEmpPhone.Size = New System.Drawing.Size(123, 23)
        Me.txtEmpPhone.TabIndex = 31
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpPhone, "Phone No.")
        '
        'txtEmpSTDCode
        '
        Me.txtEmpSTDCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpSTDCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpSTDCode.Location = New System.Drawing.Point(1168, 288)
        Me.txtEmpSTDCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpSTDCode.MaxLength = 5
        Me.txtEmpSTDCode.Name = "txtEmpSTDCode"
        Me.txtEmpSTDCode.Size = New System.Drawing.Size(53, 23)
        Me.txtEmpSTDCode.TabIndex = 30
        Me.txtEmpSTDCode.Text = "STD"
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpSTDCode, "STD Code (Max. 5 characters)")
        '
        'lblEPhone
        '
        Me.lblEPhone.AutoSize = True
        Me.lblEPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblEPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPhone.ForeColor = System.Drawing.Color.Black
        Me.lblEPhone.Location = New System.Drawing.Point(1071, 293)
        Me.lblEPhone.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEPhone.Name = "lblEPhone"
        Me.lblEPhone.Size = New System.Drawing.Size(49, 17)
        Me.lblEPhone.TabIndex = 173
        Me.lblEPhone.Text = "Phone"
        '
        'txtEmpPIN
        '
        Me.txtEmpPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpPIN.Location = New System.Drawing.Point(665, 261)
        Me.txtEmpPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpPIN.MaxLength = 6
        Me.txtEmpPIN.Name = "txtEmpPIN"
        Me.txtEmpPIN.Size = New System.Drawing.Size(71, 23)
        Me.txtEmpPIN.TabIndex = 25
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpPIN, "PIN Code")
        '
        'lblEPIN
        '
        Me.lblEPIN.AutoSize = True
        Me.lblEPIN.BackColor = System.Drawing.Color.Transparent
        Me.lblEPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPIN.ForeColor = System.Drawing.Color.Black
        Me.lblEPIN.Location = New System.Drawing.Point(632, 266)
        Me.lblEPIN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEPIN.Name = "lblEPIN"
        Me.lblEPIN.Size = New System.Drawing.Size(30, 17)
        Me.lblEPIN.TabIndex = 170
        Me.lblEPIN.Text = "PIN"
        '
        'lblEState
        '
        Me.lblEState.AutoSize = True
        Me.lblEState.BackColor = System.Drawing.Color.Transparent
        Me.lblEState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEState.ForeColor = System.Drawing.Color.Black
        Me.lblEState.Location = New System.Drawing.Point(1071, 266)
        Me.lblEState.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEState.Name = "lblEState"
        Me.lblEState.Size = New System.Drawing.Size(41, 17)
        Me.lblEState.TabIndex = 168
        Me.lblEState.Text = "State"
        '
        'txtEmpDistrict
        '
        Me.txtEmpDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpDistrict.Location = New System.Drawing.Point(868, 260)
        Me.txtEmpDistrict.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpDistrict.MaxLength = 50
        Me.txtEmpDistrict.Name = "txtEmpDistrict"
        Me.txtEmpDistrict.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpDistrict.TabIndex = 26
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpDistrict, "District (Max. 50 characters)")
        '
        'lblEDistrict
        '
        Me.lblEDistrict.AutoSize = True
        Me.lblEDistrict.BackColor = System.Drawing.Color.Transparent
        Me.lblEDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDistrict.ForeColor = System.Drawing.Color.Black
        Me.lblEDistrict.Location = New System.Drawing.Point(748, 265)
        Me.lblEDistrict.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEDistrict.Name = "lblEDistrict"
        Me.lblEDistrict.Size = New System.Drawing.Size(51, 17)
        Me.lblEDistrict.TabIndex = 164
        Me.lblEDistrict.Text = "District"
        '
        'txtEmpCity
        '
        Me.txtEmpCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCity.Location = New System.Drawing.Point(541, 261)
        Me.txtEmpCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpCity.MaxLength = 50
        Me.txtEmpCity.Name = "txtEmpCity"
        Me.txtEmpCity.Size = New System.Drawing.Size(90, 23)
        Me.txtEmpCity.TabIndex = 24
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpCity, "City (Max. 50 characters)")
        '
        'lblECity
        '
        Me.lblECity.AutoSize = True
        Me.lblECity.BackColor = System.Drawing.Color.Transparent
        Me.lblECity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECity.ForeColor = System.Drawing.Color.Black
        Me.lblECity.Location = New System.Drawing.Point(421, 266)
        Me.lblECity.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblECity.Name = "lblECity"
        Me.lblECity.Size = New System.Drawing.Size(31, 17)
        Me.lblECity.TabIndex = 162
        Me.lblECity.Text = "City"
        '
        'txtEmpAddr3
        '
        Me.txtEmpAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpAddr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpAddr3.Location = New System.Drawing.Point(1168, 234)
        Me.txtEmpAddr3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpAddr3.MaxLength = 50
        Me.txtEmpAddr3.Name = "txtEmpAddr3"
        Me.txtEmpAddr3.Size = New System.Drawing.Size(177, 23)
        Me.txtEmpAddr3.TabIndex = 23
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpAddr3, "Address 3 (Max. 50 characters)")
        '
        'txtEmpAddr2
        '
        Me.txtEmpAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpAddr2.Location = New System.Drawing.Point(868, 234)
        Me.txtEmpAddr2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpAddr2.MaxLength = 50
        Me.txtEmpAddr2.Name = "txtEmpAddr2"
        Me.txtEmpAddr2.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpAddr2.TabIndex = 22
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpAddr2, "Address 2 (Max. 50 characters)")
        '
        'txtEmpAddr1
        '
        Me.txtEmpAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpAddr1.Location = New System.Drawing.Point(541, 235)
        Me.txtEmpAddr1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpAddr1.MaxLength = 50
        Me.txtEmpAddr1.Name = "txtEmpAddr1"
        Me.txtEmpAddr1.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpAddr1.TabIndex = 21
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpAddr1, "Address 1 (Max. 50 characters)")
        '
        'lblEAddr1
        '
        Me.lblEAddr1.AutoSize = True
        Me.lblEAddr1.BackColor = System.Drawing.Color.Transparent
        Me.lblEAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEAddr1.ForeColor = System.Drawing.Color.Black
        Me.lblEAddr1.Location = New System.Drawing.Point(421, 239)
        Me.lblEAddr1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEAddr1.Name = "lblEAddr1"
        Me.lblEAddr1.Size = New System.Drawing.Size(93, 17)
        Me.lblEAddr1.TabIndex = 161
        Me.lblEAddr1.Text = "Comm. Addr1"
        '
        'lblEmployementType
        '
        Me.lblEmployementType.AutoSize = True
        Me.lblEmployementType.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployementType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployementType.ForeColor = System.Drawing.Color.Black
        Me.lblEmployementType.Location = New System.Drawing.Point(420, 210)
        Me.lblEmployementType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmployementType.Name = "lblEmployementType"
        Me.lblEmployementType.Size = New System.Drawing.Size(121, 17)
        Me.lblEmployementType.TabIndex = 191
        Me.lblEmployementType.Text = "Employment Type"
        '
        'lnkDeductions
        '
        Me.lnkDeductions.AutoSize = True
        Me.lnkDeductions.BackColor = System.Drawing.Color.Transparent
        Me.lnkDeductions.LinkColor = System.Drawing.Color.Red
        Me.lnkDeductions.Location = New System.Drawing.Point(425, 484)
        Me.lnkDeductions.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDeductions.Name = "lnkDeductions"
        Me.lnkDeductions.Size = New System.Drawing.Size(144, 17)
        Me.lnkDeductions.TabIndex = 50
        Me.lnkDeductions.TabStop = True
        Me.lnkDeductions.Text = "Define Deductions >>"
        Me.EmployeeIndexToolTip.SetToolTip(Me.lnkDeductions, "Click here to give deductions (Deducted from salary)")
        '
        'lblPayScaleRange
        '
        Me.lblPayScaleRange.AutoSize = True
        Me.lblPayScaleRange.BackColor = System.Drawing.Color.Transparent
        Me.lblPayScaleRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayScaleRange.ForeColor = System.Drawing.Color.Black
        Me.lblPayScaleRange.Location = New System.Drawing.Point(637, 10)
        Me.lblPayScaleRange.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPayScaleRange.Name = "lblPayScaleRange"
        Me.lblPayScaleRange.Size = New System.Drawing.Size(150, 18)
        Me.lblPayScaleRange.TabIndex = 187
        Me.lblPayScaleRange.Text = "Pay Scale Range 1"
        Me.lblPayScaleRange.Visible = False
        '
        'cboPayscaleRange
        '
        Me.cboPayscaleRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayscaleRange.DropDownWidth = 220
        Me.cboPayscaleRange.FormattingEnabled = True
        Me.cboPayscaleRange.Location = New System.Drawing.Point(541, 449)
        Me.cboPayscaleRange.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPayscaleRange.Name = "cboPayscaleRange"
        Me.cboPayscaleRange.Size = New System.Drawing.Size(195, 24)
        Me.cboPayscaleRange.TabIndex = 43
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboPayscaleRange, "Payscale (Selected payscale will be applied as per the date of joining & F.Y. set" &
        "lected on main index.)")
        '
        'lblPayscale
        '
        Me.lblPayscale.AutoSize = True
        Me.lblPayscale.BackColor = System.Drawing.Color.Transparent
        Me.lblPayscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayscale.ForeColor = System.Drawing.Color.Black
        Me.lblPayscale.Location = New System.Drawing.Point(419, 450)
        Me.lblPayscale.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPayscale.Name = "lblPayscale"
        Me.lblPayscale.Size = New System.Drawing.Size(71, 17)
        Me.lblPayscale.TabIndex = 190
        Me.lblPayscale.Text = "Pay Scale"
        '
        'mskPFApplicabledate
        '
        Me.mskPFApplicabledate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPFApplicabledate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPFApplicabledate.Location = New System.Drawing.Point(541, 364)
        Me.mskPFApplicabledate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPFApplicabledate.Mask = "00/00/0000"
        Me.mskPFApplicabledate.Name = "mskPFApplicabledate"
        Me.mskPFApplicabledate.Size = New System.Drawing.Size(81, 23)
        Me.mskPFApplicabledate.TabIndex = 38
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskPFApplicabledate, "PF Applicable Date")
        Me.mskPFApplicabledate.ValidatingType = GetType(Date)
        '
        'lblPfApplicableDate
        '
        Me.lblPfApplicableDate.AutoSize = True
        Me.lblPfApplicableDate.BackColor = System.Drawing.Color.Transparent
        Me.lblPfApplicableDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPfApplicableDate.ForeColor = System.Drawing.Color.Black
        Me.lblPfApplicableDate.Location = New System.Drawing.Point(421, 369)
        Me.lblPfApplicableDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPfApplicableDate.Name = "lblPfApplicableDate"
        Me.lblPfApplicableDate.Size = New System.Drawing.Size(58, 17)
        Me.lblPfApplicableDate.TabIndex = 199
        Me.lblPfApplicableDate.Text = "PF w.e.f"
        '
        'txtNameOnCheck
        '
        Me.txtNameOnCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOnCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOnCheck.Location = New System.Drawing.Point(868, 423)
        Me.txtNameOnCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNameOnCheck.MaxLength = 75
        Me.txtNameOnCheck.Name = "txtNameOnCheck"
        Me.txtNameOnCheck.Size = New System.Drawing.Size(479, 23)
        Me.txtNameOnCheck.TabIndex = 47
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtNameOnCheck, "Name you want to print on Cheque & Salary Slip")
        '
        'lblNameOncard
        '
        Me.lblNameOncard.AutoSize = True
        Me.lblNameOncard.BackColor = System.Drawing.Color.Transparent
        Me.lblNameOncard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameOncard.ForeColor = System.Drawing.Color.Black
        Me.lblNameOncard.Location = New System.Drawing.Point(747, 426)
        Me.lblNameOncard.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNameOncard.Name = "lblNameOncard"
        Me.lblNameOncard.Size = New System.Drawing.Size(116, 17)
        Me.lblNameOncard.TabIndex = 196
        Me.lblNameOncard.Text = "Name on cheque"
        '
        'mskShiftDate
        '
        Me.mskShiftDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskShiftDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskShiftDate.Location = New System.Drawing.Point(1168, 340)
        Me.mskShiftDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskShiftDate.Mask = "00/00/0000"
        Me.mskShiftDate.Name = "mskShiftDate"
        Me.mskShiftDate.Size = New System.Drawing.Size(178, 23)
        Me.mskShiftDate.TabIndex = 37
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskShiftDate, "Date from which the Rotation Pattern will be applicable")
        Me.mskShiftDate.ValidatingType = GetType(Date)
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.BackColor = System.Drawing.Color.Transparent
        Me.lblFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDate.ForeColor = System.Drawing.Color.Black
        Me.lblFromDate.Location = New System.Drawing.Point(1071, 343)
        Me.lblFromDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(74, 17)
        Me.lblFromDate.TabIndex = 198
        Me.lblFromDate.Text = "From Date"
        '
        'lblRotationPattern
        '
        Me.lblRotationPattern.AutoSize = True
        Me.lblRotationPattern.BackColor = System.Drawing.Color.Transparent
        Me.lblRotationPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRotationPattern.ForeColor = System.Drawing.Color.Black
        Me.lblRotationPattern.Location = New System.Drawing.Point(748, 343)
        Me.lblRotationPattern.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRotationPattern.Name = "lblRotationPattern"
        Me.lblRotationPattern.Size = New System.Drawing.Size(111, 17)
        Me.lblRotationPattern.TabIndex = 197
        Me.lblRotationPattern.Text = "Rotation Pattern"
        '
        'cboEmpState
        '
        Me.cboEmpState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpState.DropDownWidth = 80
        Me.cboEmpState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpState.FormattingEnabled = True
        Me.cboEmpState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        Me.cboEmpState.Location = New System.Drawing.Point(1168, 261)
        Me.cboEmpState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmpState.Name = "cboEmpState"
        Me.cboEmpState.Size = New System.Drawing.Size(179, 25)
        Me.cboEmpState.TabIndex = 27
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboEmpState, "State")
        '
        'cboEmployementType
        '
        Me.cboEmployementType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployementType.DropDownWidth = 150
        Me.cboEmployementType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployementType.FormattingEnabled = True
        Me.cboEmployementType.Location = New System.Drawing.Point(541, 207)
        Me.cboEmployementType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmployementType.Name = "cboEmployementType"
        Me.cboEmployementType.Size = New System.Drawing.Size(197, 25)
        Me.cboEmployementType.TabIndex = 18
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboEmployementType, "Employement Type")
        '
        'txtEmployeeId
        '
        Me.txtEmployeeId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeId.Location = New System.Drawing.Point(541, 44)
        Me.txtEmployeeId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeId.MaxLength = 20
        Me.txtEmployeeId.Name = "txtEmployeeId"
        Me.txtEmployeeId.Size = New System.Drawing.Size(195, 23)
        Me.txtEmployeeId.TabIndex = 0
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmployeeId, "Employee ID (It will be autogenerate if you tick ""Autogenerate Employee ID"" Optio" &
        "n in ""COnfigure TaxPro EnterPrize"")")
        '
        'lblempID
        '
        Me.lblempID.AutoSize = True
        Me.lblempID.BackColor = System.Drawing.Color.Transparent
        Me.lblempID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblempID.ForeColor = System.Drawing.Color.Black
        Me.lblempID.Location = New System.Drawing.Point(421, 49)
        Me.lblempID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblempID.Name = "lblempID"
        Me.lblempID.Size = New System.Drawing.Size(87, 17)
        Me.lblempID.TabIndex = 209
        Me.lblempID.Text = "Employee ID"
        '
        'lblEmpGroup
        '
        Me.lblEmpGroup.AutoSize = True
        Me.lblEmpGroup.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpGroup.ForeColor = System.Drawing.Color.Black
        Me.lblEmpGroup.Location = New System.Drawing.Point(748, 210)
        Me.lblEmpGroup.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpGroup.Name = "lblEmpGroup"
        Me.lblEmpGroup.Size = New System.Drawing.Size(48, 17)
        Me.lblEmpGroup.TabIndex = 208
        Me.lblEmpGroup.Text = "Group"
        '
        'txtEmpPAN
        '
        Me.txtEmpPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpPAN.Location = New System.Drawing.Point(868, 313)
        Me.txtEmpPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpPAN.MaxLength = 10
        Me.txtEmpPAN.Name = "txtEmpPAN"
        Me.txtEmpPAN.Size = New System.Drawing.Size(195, 23)
        Me.txtEmpPAN.TabIndex = 33
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpPAN, "PAN No. (e-return User ID / PAN No. are same)")
        '
        'lblEPAN
        '
        Me.lblEPAN.AutoSize = True
        Me.lblEPAN.BackColor = System.Drawing.Color.Transparent
        Me.lblEPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPAN.ForeColor = System.Drawing.Color.Black
        Me.lblEPAN.Location = New System.Drawing.Point(748, 319)
        Me.lblEPAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEPAN.Name = "lblEPAN"
        Me.lblEPAN.Size = New System.Drawing.Size(117, 17)
        Me.lblEPAN.TabIndex = 205
        Me.lblEPAN.Text = "PAN/e-Return ID."
        '
        'cboEmpGroup
        '
        Me.cboEmpGroup.DropDownWidth = 120
        Me.cboEmpGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpGroup.FormattingEnabled = True
        Me.cboEmpGroup.Location = New System.Drawing.Point(868, 207)
        Me.cboEmpGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmpGroup.MaxLength = 50
        Me.cboEmpGroup.Name = "cboEmpGroup"
        Me.cboEmpGroup.Size = New System.Drawing.Size(195, 25)
        Me.cboEmpGroup.TabIndex = 19
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboEmpGroup, "Group (Max. 50 characters)")
        '
        'chkShiftApplicable
        '
        Me.chkShiftApplicable.AutoSize = True
        Me.chkShiftApplicable.BackColor = System.Drawing.Color.Transparent
        Me.chkShiftApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShiftApplicable.Location = New System.Drawing.Point(1080, 485)
        Me.chkShiftApplicable.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShiftApplicable.Name = "chkShiftApplicable"
        Me.chkShiftApplicable.Size = New System.Drawing.Size(254, 21)
        Me.chkShiftApplicable.TabIndex = 54
        Me.chkShiftApplicable.Text = "Allow more working days in a month."
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkShiftApplicable, "Tick if more / double working days are applicable ")
        Me.chkShiftApplicable.UseVisualStyleBackColor = False
        '
        'cmdCancel1
        '
        Me.cmdCancel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdCancel1.Location = New System.Drawing.Point(1204, 505)
        Me.cmdCancel1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel1.Name = "cmdCancel1"
        Me.cmdCancel1.Size = New System.Drawing.Size(141, 30)
        Me.cmdCancel1.TabIndex = 56
        Me.cmdCancel1.Text = "&Cancel"
        Me.cmdCancel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EmployeeIndexToolTip.SetToolTip(Me.cmdCancel1, "Cancel")
        Me.cmdCancel1.UseVisualStyleBackColor = True
        '
        'cmdAddUpdateEmployee1
        '
        Me.cmdAddUpdateEmployee1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAddUpdateEmployee1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddUpdateEmployee1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdAddUpdateEmployee1.Location = New System.Drawing.Point(963, 505)
        Me.cmdAddUpdateEmployee1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAddUpdateEmployee1.Name = "cmdAddUpdateEmployee1"
        Me.cmdAddUpdateEmployee1.Size = New System.Drawing.Size(236, 30)
        Me.cmdAddUpdateEmployee1.TabIndex = 55
        Me.cmdAddUpdateEmployee1.Text = "Click to &Save Record"
        Me.cmdAddUpdateEmployee1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EmployeeIndexToolTip.SetToolTip(Me.cmdAddUpdateEmployee1, "Click here to save the Employee Details")
        Me.cmdAddUpdateEmployee1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(420, 514)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(202, 17)
        Me.LinkLabel1.TabIndex = 215
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Payment Summary (View Only)"
        '
        'sprYearlyPaymentSummary
        '
        Me.sprYearlyPaymentSummary.About = "3.0.2004.2005"
        Me.sprYearlyPaymentSummary.AccessibleDescription = "sprYearlyPaymentSummary, Sheet1, Row 0, Column 0, "
        Me.sprYearlyPaymentSummary.BackColor = System.Drawing.Color.Transparent
        Me.sprYearlyPaymentSummary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprYearlyPaymentSummary.ContextMenuStrip = Me.cnxtSpread
        Me.sprYearlyPaymentSummary.EditModeReplace = True
        Me.sprYearlyPaymentSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprYearlyPaymentSummary.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprYearlyPaymentSummary.Location = New System.Drawing.Point(424, 535)
        Me.sprYearlyPaymentSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.sprYearlyPaymentSummary.Name = "sprYearlyPaymentSummary"
        Me.sprYearlyPaymentSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprYearlyPaymentSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYearlyPaymentSummary_Sheet1})
        Me.sprYearlyPaymentSummary.Size = New System.Drawing.Size(921, 221)
        Me.sprYearlyPaymentSummary.TabIndex = 45
        TipAppearance39.BackColor = System.Drawing.SystemColors.Info
        TipAppearance39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance39.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprYearlyPaymentSummary.TextTipAppearance = TipAppearance39
        Me.EmployeeIndexToolTip.SetToolTip(Me.sprYearlyPaymentSummary, "Payment Summary ( As per the F.Y. selected on main index) View Only")
        Me.sprYearlyPaymentSummary.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'cnxtSpread
        '
        Me.cnxtSpread.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cnxtSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowsToolStripMenuItem, Me.DeleteRowsToolStripMenuItem, Me.PrintPreviewSheetToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.cnxtSpread.Name = "cnxtSpread"
        Me.cnxtSpread.Size = New System.Drawing.Size(218, 108)
        '
        'InsertRowsToolStripMenuItem
        '
        Me.InsertRowsToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsertRowsToolStripMenuItem.Image = CType(resources.GetObject("InsertRowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InsertRowsToolStripMenuItem.Name = "InsertRowsToolStripMenuItem"
        Me.InsertRowsToolStripMenuItem.Size = New System.Drawing.Size(217, 26)
        Me.InsertRowsToolStripMenuItem.Text = "Insert Row(s)"
        '
        'DeleteRowsToolStripMenuItem
        '
        Me.DeleteRowsToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteRowsToolStripMenuItem.Image = CType(resources.GetObject("DeleteRowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteRowsToolStripMenuItem.Name = "DeleteRowsToolStripMenuItem"
        Me.DeleteRowsToolStripMenuItem.Size = New System.Drawing.Size(217, 26)
        Me.DeleteRowsToolStripMenuItem.Text = "Delete Row(s)"
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintPreviewSheetToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewSheetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(217, 26)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print / Preview Sheet"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 26)
        Me.ToolStripMenuItem1.Text = "Export Sheet"
        '
        'sprYearlyPaymentSummary_Sheet1
        '
        Me.sprYearlyPaymentSummary_Sheet1.Reset()
        Me.sprYearlyPaymentSummary_Sheet1.SheetName = "Sheet1"
        Me.sprYearlyPaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprYearlyPaymentSummary_Sheet1.ColumnCount = 15
        Me.sprYearlyPaymentSummary_Sheet1.RowCount = 12
        Me.sprYearlyPaymentSummary_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYearlyPaymentSummary_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprYearlyPaymentSummary_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Working Days"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Leaves"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Basic Pay*"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Dearness Allowance"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "HRA"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Conveyance Allowance"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Overtime"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total Earnings"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "PF"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "PT"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "TDS"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Total Deductions"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Payment Date"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Paymnt Mode"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprYearlyPaymentSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Transparent
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(0).Width = 51.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(1).Label = "Working Days"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(1).Width = 92.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(2).Label = "Leaves"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(2).Width = 52.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(3).Label = "Basic Pay*"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(3).Width = 79.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(4).Label = "Dearness Allowance"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(4).Width = 128.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(5).Label = "HRA"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(5).Width = 46.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(6).Label = "Conveyance Allowance"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(6).Width = 152.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(7).Label = "Overtime"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(7).Width = 85.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(8).Label = "Total Earnings"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(8).Width = 126.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(9).Label = "PF"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(12).Label = "Total Deductions"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(12).Width = 126.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(13).Label = "Payment Date"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(13).Width = 98.0!
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(14).Label = "Paymnt Mode"
        Me.sprYearlyPaymentSummary_Sheet1.Columns.Get(14).Width = 88.0!
        Me.sprYearlyPaymentSummary_Sheet1.PrintInfo.BestFitCols = True
        Me.sprYearlyPaymentSummary_Sheet1.PrintInfo.Footer = ""
        Me.sprYearlyPaymentSummary_Sheet1.PrintInfo.Header = ""
        Me.sprYearlyPaymentSummary_Sheet1.PrintInfo.JobName = ""
        Me.sprYearlyPaymentSummary_Sheet1.PrintInfo.Printer = ""
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprYearlyPaymentSummary_Sheet1.RowHeader.Visible = False
        Me.sprYearlyPaymentSummary_Sheet1.Rows.Default.Height = 16.0!
        Me.sprYearlyPaymentSummary_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprYearlyPaymentSummary_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprYearlyPaymentSummary_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprYearlyPaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnEmployeeOtherInformation
        '
        Me.btnEmployeeOtherInformation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeOtherInformation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeOtherInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeOtherInformation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeOtherInformation.Location = New System.Drawing.Point(1184, 767)
        Me.btnEmployeeOtherInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeOtherInformation.Name = "btnEmployeeOtherInformation"
        Me.btnEmployeeOtherInformation.Size = New System.Drawing.Size(65, 30)
        Me.btnEmployeeOtherInformation.TabIndex = 53
        Me.btnEmployeeOtherInformation.Text = "Others"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeOtherInformation, "Employee Educational, Recriutement , etc. Details.")
        Me.btnEmployeeOtherInformation.UseVisualStyleBackColor = True
        '
        'btnOvertimeDetails
        '
        Me.btnOvertimeDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOvertimeDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOvertimeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOvertimeDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnOvertimeDetails.Location = New System.Drawing.Point(921, 767)
        Me.btnOvertimeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOvertimeDetails.Name = "btnOvertimeDetails"
        Me.btnOvertimeDetails.Size = New System.Drawing.Size(83, 30)
        Me.btnOvertimeDetails.TabIndex = 49
        Me.btnOvertimeDetails.Text = "Overtime"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnOvertimeDetails, "Employee Overtime Details")
        Me.btnOvertimeDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeeBankDetails
        '
        Me.btnEmployeeBankDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeBankDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeBankDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeBankDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeBankDetails.Location = New System.Drawing.Point(423, 767)
        Me.btnEmployeeBankDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeBankDetails.Name = "btnEmployeeBankDetails"
        Me.btnEmployeeBankDetails.Size = New System.Drawing.Size(176, 30)
        Me.btnEmployeeBankDetails.TabIndex = 46
        Me.btnEmployeeBankDetails.Text = "Payment Details" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeBankDetails, "Employee Payment Mode & BAnk Details")
        Me.btnEmployeeBankDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeeAdvanceDetails
        '
        Me.btnEmployeeAdvanceDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeAdvanceDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeAdvanceDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeAdvanceDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeAdvanceDetails.Location = New System.Drawing.Point(600, 767)
        Me.btnEmployeeAdvanceDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeAdvanceDetails.Name = "btnEmployeeAdvanceDetails"
        Me.btnEmployeeAdvanceDetails.Size = New System.Drawing.Size(252, 30)
        Me.btnEmployeeAdvanceDetails.TabIndex = 47
        Me.btnEmployeeAdvanceDetails.Text = "Advance Info"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeAdvanceDetails, "Employee Advance Details")
        Me.btnEmployeeAdvanceDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeeLICDetails
        '
        Me.btnEmployeeLICDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeLICDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeLICDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeLICDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeLICDetails.Location = New System.Drawing.Point(1011, 767)
        Me.btnEmployeeLICDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeLICDetails.Name = "btnEmployeeLICDetails"
        Me.btnEmployeeLICDetails.Size = New System.Drawing.Size(55, 30)
        Me.btnEmployeeLICDetails.TabIndex = 50
        Me.btnEmployeeLICDetails.Text = "LIC"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeLICDetails, "LIC ( whose premium does not get deducted from monthly salary)")
        Me.btnEmployeeLICDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeeLoanDetails
        '
        Me.btnEmployeeLoanDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeLoanDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeLoanDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeLoanDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeLoanDetails.Location = New System.Drawing.Point(856, 767)
        Me.btnEmployeeLoanDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeLoanDetails.Name = "btnEmployeeLoanDetails"
        Me.btnEmployeeLoanDetails.Size = New System.Drawing.Size(57, 30)
        Me.btnEmployeeLoanDetails.TabIndex = 48
        Me.btnEmployeeLoanDetails.Text = "Loan"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeLoanDetails, "Employee Loan Details")
        Me.btnEmployeeLoanDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeeESICDetails
        '
        Me.btnEmployeeESICDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeeESICDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeeESICDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeESICDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeeESICDetails.Location = New System.Drawing.Point(1121, 767)
        Me.btnEmployeeESICDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeeESICDetails.Name = "btnEmployeeESICDetails"
        Me.btnEmployeeESICDetails.Size = New System.Drawing.Size(60, 30)
        Me.btnEmployeeESICDetails.TabIndex = 52
        Me.btnEmployeeESICDetails.Text = "ESIC"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeeESICDetails, "ESIC Registration Details")
        Me.btnEmployeeESICDetails.UseVisualStyleBackColor = True
        '
        'btnEmployeePFDetails
        '
        Me.btnEmployeePFDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmployeePFDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmployeePFDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeePFDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEmployeePFDetails.Location = New System.Drawing.Point(1069, 767)
        Me.btnEmployeePFDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEmployeePFDetails.Name = "btnEmployeePFDetails"
        Me.btnEmployeePFDetails.Size = New System.Drawing.Size(49, 30)
        Me.btnEmployeePFDetails.TabIndex = 51
        Me.btnEmployeePFDetails.Text = "PF"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnEmployeePFDetails, "PF Registration Details")
        Me.btnEmployeePFDetails.UseVisualStyleBackColor = True
        '
        'cboAssignWorkStatus
        '
        Me.cboAssignWorkStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssignWorkStatus.DropDownWidth = 150
        Me.cboAssignWorkStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssignWorkStatus.ForeColor = System.Drawing.Color.Black
        Me.cboAssignWorkStatus.FormattingEnabled = True
        Me.cboAssignWorkStatus.Location = New System.Drawing.Point(233, 526)
        Me.cboAssignWorkStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAssignWorkStatus.Name = "cboAssignWorkStatus"
        Me.cboAssignWorkStatus.Size = New System.Drawing.Size(144, 25)
        Me.cboAssignWorkStatus.TabIndex = 224
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboAssignWorkStatus, "Work Status ( Advance Filter)")
        '
        'cboUpdateEmployee1
        '
        Me.cboUpdateEmployee1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cboUpdateEmployee1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboUpdateEmployee1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUpdateEmployee1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboUpdateEmployee1.Location = New System.Drawing.Point(1220, 5)
        Me.cboUpdateEmployee1.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdateEmployee1.Name = "cboUpdateEmployee1"
        Me.cboUpdateEmployee1.Size = New System.Drawing.Size(105, 30)
        Me.cboUpdateEmployee1.TabIndex = 226
        Me.cboUpdateEmployee1.Text = "&Update Employee"
        Me.cboUpdateEmployee1.UseVisualStyleBackColor = True
        '
        'cmdAddEmployee1
        '
        Me.cmdAddEmployee1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAddEmployee1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddEmployee1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddEmployee1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdAddEmployee1.Location = New System.Drawing.Point(1111, 5)
        Me.cmdAddEmployee1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAddEmployee1.Name = "cmdAddEmployee1"
        Me.cmdAddEmployee1.Size = New System.Drawing.Size(105, 30)
        Me.cmdAddEmployee1.TabIndex = 225
        Me.cmdAddEmployee1.Text = "Add New &Employee"
        Me.cmdAddEmployee1.UseVisualStyleBackColor = True
        '
        'grpEmpResidentialAddr
        '
        Me.grpEmpResidentialAddr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpEmpResidentialAddr.Controls.Add(Me.cboEmpResState)
        Me.grpEmpResidentialAddr.Controls.Add(Me.btnCopyAddrs)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpResPin)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpResDistrict)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpresCity)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpresAddr4)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpResAddr2)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpResAddr3)
        Me.grpEmpResidentialAddr.Controls.Add(Me.txtEmpResAddr1)
        Me.grpEmpResidentialAddr.Controls.Add(Me.Label106)
        Me.grpEmpResidentialAddr.Controls.Add(Me.Label105)
        Me.grpEmpResidentialAddr.Controls.Add(Me.Label104)
        Me.grpEmpResidentialAddr.Controls.Add(Me.Label103)
    End Sub

End Class
