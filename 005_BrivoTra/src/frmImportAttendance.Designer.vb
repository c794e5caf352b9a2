Partial Class frmImportAttendance
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportAttendance))
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkBrowseTextFile = New System.Windows.Forms.LinkLabel
        Me.txtTextFilePath = New System.Windows.Forms.TextBox
        Me.toolTipImport = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboOrganisationList = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.mskToDate = New System.Windows.Forms.MaskedTextBox
        Me.mskFromDate = New System.Windows.Forms.MaskedTextBox
        Me.cboAttendanceType = New System.Windows.Forms.ComboBox
        Me.cboFileType = New System.Windows.Forms.ComboBox
        Me.txtEmployeeIDFrom = New System.Windows.Forms.TextBox
        Me.txtEmployeeIDTo = New System.Windows.Forms.TextBox
        Me.txtATTDateFrom = New System.Windows.Forms.TextBox
        Me.txtATTDateTo = New System.Windows.Forms.TextBox
        Me.txtATTTimeFrom = New System.Windows.Forms.TextBox
        Me.txtATTTimeTo = New System.Windows.Forms.TextBox
        Me.cboEmployeeID = New System.Windows.Forms.ComboBox
        Me.cboATTDate = New System.Windows.Forms.ComboBox
        Me.cboATTTime = New System.Windows.Forms.ComboBox
        Me.butViewFile = New System.Windows.Forms.Button
        Me.sprLoadTextFile = New FarPoint.Win.Spread.FpSpread
        Me.sprLoadTextFile_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.butSaveSetting = New System.Windows.Forms.Button
        Me.butImportAttendanceData = New System.Windows.Forms.Button
        Me.cboIntime = New System.Windows.Forms.ComboBox
        Me.cboOutTime = New System.Windows.Forms.ComboBox
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.txtConnectionString = New System.Windows.Forms.TextBox
        Me.btnMachineLogs = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.grpFixFormat = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.grpTABDelimited = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkSeparateInOutTime = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.grpMachine = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        CType(Me.sprLoadTextFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLoadTextFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFixFormat.SuspendLayout()
        Me.grpTABDelimited.SuspendLayout()
        Me.grpMachine.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(-14, -31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(926, 613)
        Me.Label5.TabIndex = 11
        '
        'lnkBrowseTextFile
        '
        Me.lnkBrowseTextFile.AutoSize = True
        Me.lnkBrowseTextFile.BackColor = System.Drawing.Color.Transparent
        Me.lnkBrowseTextFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBrowseTextFile.Location = New System.Drawing.Point(478, 150)
        Me.lnkBrowseTextFile.Name = "lnkBrowseTextFile"
        Me.lnkBrowseTextFile.Size = New System.Drawing.Size(48, 13)
        Me.lnkBrowseTextFile.TabIndex = 38
        Me.lnkBrowseTextFile.TabStop = True
        Me.lnkBrowseTextFile.Text = "Browse"
        Me.toolTipImport.SetToolTip(Me.lnkBrowseTextFile, "Click here to browse the path where the Attendance Details are present")
        '
        'txtTextFilePath
        '
        Me.txtTextFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextFilePath.Location = New System.Drawing.Point(163, 147)
        Me.txtTextFilePath.Name = "txtTextFilePath"
        Me.txtTextFilePath.Size = New System.Drawing.Size(306, 21)
        Me.txtTextFilePath.TabIndex = 37
        Me.toolTipImport.SetToolTip(Me.txtTextFilePath, "browse the text file from which you want to import the attendance.")
        '
        'cboOrganisationList
        '
        Me.cboOrganisationList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrganisationList.DropDownWidth = 350
        Me.cboOrganisationList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrganisationList.FormattingEnabled = True
        Me.cboOrganisationList.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboOrganisationList.Location = New System.Drawing.Point(163, 71)
        Me.cboOrganisationList.Name = "cboOrganisationList"
        Me.cboOrganisationList.Size = New System.Drawing.Size(306, 23)
        Me.cboOrganisationList.TabIndex = 21
        Me.toolTipImport.SetToolTip(Me.cboOrganisationList, "Select Organisation for which you want to import the Attendance.")
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(96, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 28)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "&Cancel"
        Me.toolTipImport.SetToolTip(Me.btnCancel, "Click here to Exit")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnImport.Location = New System.Drawing.Point(17, 440)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(73, 28)
        Me.btnImport.TabIndex = 27
        Me.btnImport.Text = "&Import"
        Me.toolTipImport.SetToolTip(Me.btnImport, "Click here to import ")
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'mskToDate
        '
        Me.mskToDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskToDate.Location = New System.Drawing.Point(296, 195)
        Me.mskToDate.Mask = "00/00/0000"
        Me.mskToDate.Name = "mskToDate"
        Me.mskToDate.Size = New System.Drawing.Size(71, 21)
        Me.mskToDate.TabIndex = 26
        Me.toolTipImport.SetToolTip(Me.mskToDate, "Up to which date you want to import the EMployee Attendance")
        Me.mskToDate.ValidatingType = GetType(Date)
        '
        'mskFromDate
        '
        Me.mskFromDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFromDate.Location = New System.Drawing.Point(172, 195)
        Me.mskFromDate.Mask = "00/00/0000"
        Me.mskFromDate.Name = "mskFromDate"
        Me.mskFromDate.Size = New System.Drawing.Size(71, 21)
        Me.mskFromDate.TabIndex = 24
        Me.toolTipImport.SetToolTip(Me.mskFromDate, "From date to import the Attendance details")
        Me.mskFromDate.ValidatingType = GetType(Date)
        '
        'cboAttendanceType
        '
        Me.cboAttendanceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAttendanceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAttendanceType.FormattingEnabled = True
        Me.cboAttendanceType.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboAttendanceType.Location = New System.Drawing.Point(163, 46)
        Me.cboAttendanceType.Name = "cboAttendanceType"
        Me.cboAttendanceType.Size = New System.Drawing.Size(306, 23)
        Me.cboAttendanceType.TabIndex = 20
        Me.toolTipImport.SetToolTip(Me.cboAttendanceType, "Select Attendance System from which you want to import the Employees Attendance")
        '
        'cboFileType
        '
        Me.cboFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFileType.DropDownWidth = 350
        Me.cboFileType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFileType.FormattingEnabled = True
        Me.cboFileType.Items.AddRange(New Object() {"Fix Format File", "Tab delimited File"})
        Me.cboFileType.Location = New System.Drawing.Point(163, 122)
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Size = New System.Drawing.Size(306, 23)
        Me.cboFileType.TabIndex = 40
        Me.toolTipImport.SetToolTip(Me.cboFileType, "Selecte Type of Text File.")
        '
        'txtEmployeeIDFrom
        '
        Me.txtEmployeeIDFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeIDFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeIDFrom.Location = New System.Drawing.Point(177, 50)
        Me.txtEmployeeIDFrom.Name = "txtEmployeeIDFrom"
        Me.txtEmployeeIDFrom.Size = New System.Drawing.Size(56, 21)
        Me.txtEmployeeIDFrom.TabIndex = 45
        Me.toolTipImport.SetToolTip(Me.txtEmployeeIDFrom, "Employee Code Starting Position.")
        '
        'txtEmployeeIDTo
        '
        Me.txtEmployeeIDTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeIDTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeIDTo.Location = New System.Drawing.Point(267, 50)
        Me.txtEmployeeIDTo.Name = "txtEmployeeIDTo"
        Me.txtEmployeeIDTo.Size = New System.Drawing.Size(52, 21)
        Me.txtEmployeeIDTo.TabIndex = 46
        Me.toolTipImport.SetToolTip(Me.txtEmployeeIDTo, "Employee Code Ending Position.")
        '
        'txtATTDateFrom
        '
        Me.txtATTDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATTDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATTDateFrom.Location = New System.Drawing.Point(177, 77)
        Me.txtATTDateFrom.Name = "txtATTDateFrom"
        Me.txtATTDateFrom.Size = New System.Drawing.Size(56, 21)
        Me.txtATTDateFrom.TabIndex = 48
        Me.toolTipImport.SetToolTip(Me.txtATTDateFrom, "Attendance Code starting Position.")
        '
        'txtATTDateTo
        '
        Me.txtATTDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATTDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATTDateTo.Location = New System.Drawing.Point(267, 77)
        Me.txtATTDateTo.Name = "txtATTDateTo"
        Me.txtATTDateTo.Size = New System.Drawing.Size(52, 21)
        Me.txtATTDateTo.TabIndex = 49
        Me.toolTipImport.SetToolTip(Me.txtATTDateTo, "Attendance Code Ending Position.")
        '
        'txtATTTimeFrom
        '
        Me.txtATTTimeFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATTTimeFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATTTimeFrom.Location = New System.Drawing.Point(177, 104)
        Me.txtATTTimeFrom.Name = "txtATTTimeFrom"
        Me.txtATTTimeFrom.Size = New System.Drawing.Size(56, 21)
        Me.txtATTTimeFrom.TabIndex = 51
        Me.toolTipImport.SetToolTip(Me.txtATTTimeFrom, "Attendance Time Starting Position")
        '
        'txtATTTimeTo
        '
        Me.txtATTTimeTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATTTimeTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATTTimeTo.Location = New System.Drawing.Point(267, 104)
        Me.txtATTTimeTo.Name = "txtATTTimeTo"
        Me.txtATTTimeTo.Size = New System.Drawing.Size(52, 21)
        Me.txtATTTimeTo.TabIndex = 52
        Me.toolTipImport.SetToolTip(Me.txtATTTimeTo, "Attendance Time Ending Position.")
        '
        'cboEmployeeID
        '
        Me.cboEmployeeID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployeeID.DropDownWidth = 350
        Me.cboEmployeeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeID.FormattingEnabled = True
        Me.cboEmployeeID.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboEmployeeID.Location = New System.Drawing.Point(155, 16)
        Me.cboEmployeeID.Name = "cboEmployeeID"
        Me.cboEmployeeID.Size = New System.Drawing.Size(62, 23)
        Me.cboEmployeeID.TabIndex = 54
        Me.toolTipImport.SetToolTip(Me.cboEmployeeID, "Enter the Column in following sheet that you want to consider for reading Employee" & _
                " Code.")
        '
        'cboATTDate
        '
        Me.cboATTDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboATTDate.DropDownWidth = 350
        Me.cboATTDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboATTDate.FormattingEnabled = True
        Me.cboATTDate.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboATTDate.Location = New System.Drawing.Point(155, 40)
        Me.cboATTDate.Name = "cboATTDate"
        Me.cboATTDate.Size = New System.Drawing.Size(62, 23)
        Me.cboATTDate.TabIndex = 55
        Me.toolTipImport.SetToolTip(Me.cboATTDate, "Enter the Column in foloowing sheet that you want to consider for reading Attenda" & _
                "nce Date.")
        '
        'cboATTTime
        '
        Me.cboATTTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboATTTime.DropDownWidth = 350
        Me.cboATTTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboATTTime.FormattingEnabled = True
        Me.cboATTTime.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboATTTime.Location = New System.Drawing.Point(155, 64)
        Me.cboATTTime.Name = "cboATTTime"
        Me.cboATTTime.Size = New System.Drawing.Size(62, 23)
        Me.cboATTTime.TabIndex = 56
        Me.toolTipImport.SetToolTip(Me.cboATTTime, "Enter the Column in following sheet that you want to consider for Attendance Time" & _
                ".")
        '
        'butViewFile
        '
        Me.butViewFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butViewFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butViewFile.ForeColor = System.Drawing.Color.BlueViolet
        Me.butViewFile.Location = New System.Drawing.Point(177, 9)
        Me.butViewFile.Name = "butViewFile"
        Me.butViewFile.Size = New System.Drawing.Size(142, 24)
        Me.butViewFile.TabIndex = 54
        Me.butViewFile.Text = "View File"
        Me.toolTipImport.SetToolTip(Me.butViewFile, "Click here to view selected Text File")
        Me.butViewFile.UseVisualStyleBackColor = True
        '
        'sprLoadTextFile
        '
        Me.sprLoadTextFile.About = "3.0.2004.2005"
        Me.sprLoadTextFile.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprLoadTextFile.BackColor = System.Drawing.SystemColors.Control
        Me.sprLoadTextFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLoadTextFile.Location = New System.Drawing.Point(11, 221)
        Me.sprLoadTextFile.Name = "sprLoadTextFile"
        Me.sprLoadTextFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLoadTextFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLoadTextFile_Sheet1})
        Me.sprLoadTextFile.Size = New System.Drawing.Size(863, 360)
        Me.sprLoadTextFile.TabIndex = 43
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLoadTextFile.TextTipAppearance = TipAppearance2
        Me.toolTipImport.SetToolTip(Me.sprLoadTextFile, "Attendance Details (displayed from Text File)")
        Me.sprLoadTextFile.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprLoadTextFile_Sheet1
        '
        Me.sprLoadTextFile_Sheet1.Reset()
        Me.sprLoadTextFile_Sheet1.SheetName = "Sheet1"
        Me.sprLoadTextFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLoadTextFile_Sheet1.ColumnCount = 30
        Me.sprLoadTextFile_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLoadTextFile_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLoadTextFile_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.sprLoadTextFile_Sheet1.DataAutoCellTypes = False
        Me.sprLoadTextFile_Sheet1.DataAutoHeadings = False
        Me.sprLoadTextFile_Sheet1.DataAutoSizeColumns = False
        Me.sprLoadTextFile_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprLoadTextFile_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLoadTextFile_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLoadTextFile_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLoadTextFile_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLoadTextFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'butSaveSetting
        '
        Me.butSaveSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSaveSetting.ForeColor = System.Drawing.Color.BlueViolet
        Me.butSaveSetting.Location = New System.Drawing.Point(711, 2)
        Me.butSaveSetting.Name = "butSaveSetting"
        Me.butSaveSetting.Size = New System.Drawing.Size(143, 24)
        Me.butSaveSetting.TabIndex = 45
        Me.butSaveSetting.Text = "&Save Setting"
        Me.toolTipImport.SetToolTip(Me.butSaveSetting, "Click here to save Text File Format.")
        Me.butSaveSetting.UseVisualStyleBackColor = True
        '
        'butImportAttendanceData
        '
        Me.butImportAttendanceData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butImportAttendanceData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butImportAttendanceData.ForeColor = System.Drawing.Color.BlueViolet
        Me.butImportAttendanceData.Location = New System.Drawing.Point(373, 192)
        Me.butImportAttendanceData.Name = "butImportAttendanceData"
        Me.butImportAttendanceData.Size = New System.Drawing.Size(155, 27)
        Me.butImportAttendanceData.TabIndex = 46
        Me.butImportAttendanceData.Text = "Import Attendance Data"
        Me.toolTipImport.SetToolTip(Me.butImportAttendanceData, "Clieck here to save the attendance of employees for given date range.")
        Me.butImportAttendanceData.UseVisualStyleBackColor = True
        '
        'cboIntime
        '
        Me.cboIntime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIntime.DropDownWidth = 350
        Me.cboIntime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIntime.FormattingEnabled = True
        Me.cboIntime.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboIntime.Location = New System.Drawing.Point(203, 104)
        Me.cboIntime.Name = "cboIntime"
        Me.cboIntime.Size = New System.Drawing.Size(62, 23)
        Me.cboIntime.TabIndex = 59
        Me.toolTipImport.SetToolTip(Me.cboIntime, "Enter the Column in following sheet that you want to consider for Attendance Time" & _
                ".")
        '
        'cboOutTime
        '
        Me.cboOutTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutTime.DropDownWidth = 350
        Me.cboOutTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOutTime.FormattingEnabled = True
        Me.cboOutTime.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboOutTime.Location = New System.Drawing.Point(272, 104)
        Me.cboOutTime.Name = "cboOutTime"
        Me.cboOutTime.Size = New System.Drawing.Size(62, 23)
        Me.cboOutTime.TabIndex = 61
        Me.toolTipImport.SetToolTip(Me.cboOutTime, "Enter the Column in following sheet that you want to consider for Attendance Time" & _
                ".")
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboBranch.Location = New System.Drawing.Point(163, 96)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(306, 23)
        Me.cboBranch.TabIndex = 47
        Me.toolTipImport.SetToolTip(Me.cboBranch, "Select Organisation for which you want to import the Attendance.")
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.DropDownWidth = 350
        Me.cboDateFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Items.AddRange(New Object() {"dd/MM/yyyy", "dd-MM-yyyy", "MM/dd/yyyy", "MM-dd-yyyy", "yyyy/MM/dd", "yyyy-MM-dd", "yyyyMMdd"})
        Me.cboDateFormat.Location = New System.Drawing.Point(163, 169)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(204, 23)
        Me.cboDateFormat.TabIndex = 50
        Me.toolTipImport.SetToolTip(Me.cboDateFormat, "Selecte Type of Text File.")
        '
        'txtConnectionString
        '
        Me.txtConnectionString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConnectionString.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnectionString.Location = New System.Drawing.Point(113, 14)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(256, 21)
        Me.txtConnectionString.TabIndex = 52
        Me.toolTipImport.SetToolTip(Me.txtConnectionString, "browse the text file from which you want to import the attendance.")
        '
        'btnMachineLogs
        '
        Me.btnMachineLogs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMachineLogs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMachineLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMachineLogs.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMachineLogs.Location = New System.Drawing.Point(112, 36)
        Me.btnMachineLogs.Name = "btnMachineLogs"
        Me.btnMachineLogs.Size = New System.Drawing.Size(257, 27)
        Me.btnMachineLogs.TabIndex = 53
        Me.btnMachineLogs.Text = "Import Attendance Logs for Selected Date"
        Me.toolTipImport.SetToolTip(Me.btnMachineLogs, "Clieck here to save the attendance of employees for given date range.")
        Me.btnMachineLogs.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 15)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Select Organisation "
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(226, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(539, 23)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Import Daily Attendance"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(11, 587)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(886, 49)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(244, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 15)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "To Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 15)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Import Attendance from date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 15)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Select Attendance System"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(-348, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(887, 613)
        Me.Label2.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Attendance File Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 15)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Text File Path"
        '
        'grpFixFormat
        '
        Me.grpFixFormat.BackColor = System.Drawing.Color.Transparent
        Me.grpFixFormat.Controls.Add(Me.butViewFile)
        Me.grpFixFormat.Controls.Add(Me.Label16)
        Me.grpFixFormat.Controls.Add(Me.txtATTTimeTo)
        Me.grpFixFormat.Controls.Add(Me.txtATTTimeFrom)
        Me.grpFixFormat.Controls.Add(Me.Label15)
        Me.grpFixFormat.Controls.Add(Me.txtATTDateTo)
        Me.grpFixFormat.Controls.Add(Me.txtATTDateFrom)
        Me.grpFixFormat.Controls.Add(Me.Label14)
        Me.grpFixFormat.Controls.Add(Me.txtEmployeeIDTo)
        Me.grpFixFormat.Controls.Add(Me.txtEmployeeIDFrom)
        Me.grpFixFormat.Controls.Add(Me.Label13)
        Me.grpFixFormat.Controls.Add(Me.Label12)
        Me.grpFixFormat.Controls.Add(Me.Label11)
        Me.grpFixFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFixFormat.Location = New System.Drawing.Point(534, 29)
        Me.grpFixFormat.Name = "grpFixFormat"
        Me.grpFixFormat.Size = New System.Drawing.Size(340, 137)
        Me.grpFixFormat.TabIndex = 42
        Me.grpFixFormat.TabStop = False
        Me.grpFixFormat.Text = "Mapping Fix Format File"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(174, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 15)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "From"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 15)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Attendance Time"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 15)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Attendance Date"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(264, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 15)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "To"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 15)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Character Position"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 15)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Employee Attendance ID"
        '
        'grpTABDelimited
        '
        Me.grpTABDelimited.BackColor = System.Drawing.Color.Transparent
        Me.grpTABDelimited.Controls.Add(Me.cboOutTime)
        Me.grpTABDelimited.Controls.Add(Me.Label21)
        Me.grpTABDelimited.Controls.Add(Me.cboIntime)
        Me.grpTABDelimited.Controls.Add(Me.Label20)
        Me.grpTABDelimited.Controls.Add(Me.chkSeparateInOutTime)
        Me.grpTABDelimited.Controls.Add(Me.cboATTTime)
        Me.grpTABDelimited.Controls.Add(Me.cboATTDate)
        Me.grpTABDelimited.Controls.Add(Me.cboEmployeeID)
        Me.grpTABDelimited.Controls.Add(Me.Label18)
        Me.grpTABDelimited.Controls.Add(Me.Label19)
        Me.grpTABDelimited.Controls.Add(Me.Label22)
        Me.grpTABDelimited.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTABDelimited.Location = New System.Drawing.Point(534, 29)
        Me.grpTABDelimited.Name = "grpTABDelimited"
        Me.grpTABDelimited.Size = New System.Drawing.Size(340, 128)
        Me.grpTABDelimited.TabIndex = 44
        Me.grpTABDelimited.TabStop = False
        Me.grpTABDelimited.Text = "Mapping Tab demilited File"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(277, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 15)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Out Time"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(208, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 15)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "In Time"
        '
        'chkSeparateInOutTime
        '
        Me.chkSeparateInOutTime.AutoSize = True
        Me.chkSeparateInOutTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSeparateInOutTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSeparateInOutTime.Location = New System.Drawing.Point(11, 88)
        Me.chkSeparateInOutTime.Name = "chkSeparateInOutTime"
        Me.chkSeparateInOutTime.Size = New System.Drawing.Size(191, 19)
        Me.chkSeparateInOutTime.TabIndex = 57
        Me.chkSeparateInOutTime.Text = "Is separate In and Out Column "
        Me.chkSeparateInOutTime.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 15)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Attendance Time"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 15)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Attendance Date"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(141, 15)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Employee Attendance ID"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 15)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Select Branch"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(11, 177)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(111, 15)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "Date Format in File"
        '
        'grpMachine
        '
        Me.grpMachine.Controls.Add(Me.btnMachineLogs)
        Me.grpMachine.Controls.Add(Me.txtConnectionString)
        Me.grpMachine.Controls.Add(Me.Label25)
        Me.grpMachine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMachine.Location = New System.Drawing.Point(537, 156)
        Me.grpMachine.Name = "grpMachine"
        Me.grpMachine.Size = New System.Drawing.Size(369, 67)
        Me.grpMachine.TabIndex = 51
        Me.grpMachine.TabStop = False
        Me.grpMachine.Text = "Attendance From Machine Database"
        Me.grpMachine.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, 15)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "Connection String"
        '
        'frmImportAttendance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.grpTABDelimited)
        Me.Controls.Add(Me.grpMachine)
        Me.Controls.Add(Me.cboDateFormat)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cboBranch)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.grpFixFormat)
        Me.Controls.Add(Me.butImportAttendanceData)
        Me.Controls.Add(Me.butSaveSetting)
        Me.Controls.Add(Me.sprLoadTextFile)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboFileType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lnkBrowseTextFile)
        Me.Controls.Add(Me.txtTextFilePath)
        Me.Controls.Add(Me.cboOrganisationList)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.mskToDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskFromDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboAttendanceType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportAttendance"
        Me.Text = "Import Attendance Details (Datewise)."
        CType(Me.sprLoadTextFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLoadTextFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFixFormat.ResumeLayout(False)
        Me.grpFixFormat.PerformLayout()
        Me.grpTABDelimited.ResumeLayout(False)
        Me.grpTABDelimited.PerformLayout()
        Me.grpMachine.ResumeLayout(False)
        Me.grpMachine.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
