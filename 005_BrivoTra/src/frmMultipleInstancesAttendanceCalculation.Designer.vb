Partial Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultipleInstancesAttendanceCalculation))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkRecalculatedAttendance = New System.Windows.Forms.CheckBox
        Me.btnSaveRegister = New System.Windows.Forms.Button
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboAttendanceTYPE = New System.Windows.Forms.ComboBox
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox
        Me.butShowResult = New System.Windows.Forms.Button
        Me.lblTo = New System.Windows.Forms.Label
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox
        Me.lblFrom = New System.Windows.Forms.Label
        Me.mskAttenDate = New System.Windows.Forms.MaskedTextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.sprDatewise = New FarPoint.Win.Spread.FpSpread
        Me.sprDatewise_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprMonthlyRegister = New FarPoint.Win.Spread.FpSpread
        Me.sprMonthlyRegister_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprDatewise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDatewise_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 97)
        Me.Panel1.TabIndex = 39
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.lblCompanyName)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.chkRecalculatedAttendance)
        Me.Panel2.Controls.Add(Me.btnSaveRegister)
        Me.Panel2.Controls.Add(Me.cboDepartment)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cboAttendanceTYPE)
        Me.Panel2.Controls.Add(Me.mskDateTo)
        Me.Panel2.Controls.Add(Me.butShowResult)
        Me.Panel2.Controls.Add(Me.lblTo)
        Me.Panel2.Controls.Add(Me.mskDateFrom)
        Me.Panel2.Controls.Add(Me.lblFrom)
        Me.Panel2.Controls.Add(Me.mskAttenDate)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Location = New System.Drawing.Point(-1, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1014, 71)
        Me.Panel2.TabIndex = 100
        'Button2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button2.Location = New System.Drawing.Point(841, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 25)
        Me.Button2.TabIndex = 98
        Me.Button2.Text = "&Preview"
        Me.Button2.UseVisualStyleBackColor = True
        'lblCompanyName
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblCompanyName.Location = New System.Drawing.Point(216, 4)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(624, 15)
        Me.lblCompanyName.TabIndex = 47
        Me.lblCompanyName.Text = "Contoso Software Co."
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'cboBranch
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(88, 2)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(129, 21)
        Me.cboBranch.TabIndex = 76
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Branch"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Department"
        'Button1
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(926, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 25)
        Me.Button1.TabIndex = 96
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        'chkRecalculatedAttendance
        Me.chkRecalculatedAttendance.AutoSize = True
        Me.chkRecalculatedAttendance.BackColor = System.Drawing.Color.Transparent
        Me.chkRecalculatedAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecalculatedAttendance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecalculatedAttendance.Location = New System.Drawing.Point(836, 17)
        Me.chkRecalculatedAttendance.Name = "chkRecalculatedAttendance"
        Me.chkRecalculatedAttendance.Size = New System.Drawing.Size(160, 17)
        Me.chkRecalculatedAttendance.TabIndex = 92
        Me.chkRecalculatedAttendance.Text = "Recalculate Attendance"
        Me.chkRecalculatedAttendance.UseVisualStyleBackColor = False
        'btnSaveRegister
        Me.btnSaveRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveRegister.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveRegister.Location = New System.Drawing.Point(756, 40)
        Me.btnSaveRegister.Name = "btnSaveRegister"
        Me.btnSaveRegister.Size = New System.Drawing.Size(84, 25)
        Me.btnSaveRegister.TabIndex = 97
        Me.btnSaveRegister.Text = "&Save Register"
        Me.btnSaveRegister.UseVisualStyleBackColor = True
        'cboDepartment
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(88, 24)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(129, 21)
        Me.cboDepartment.TabIndex = 78
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Register Type"
        'cboAttendanceTYPE
        Me.cboAttendanceTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAttendanceTYPE.FormattingEnabled = True
        Me.cboAttendanceTYPE.Items.AddRange(New Object() {"Daily", "Monthly"})
        Me.cboAttendanceTYPE.Location = New System.Drawing.Point(88, 47)
        Me.cboAttendanceTYPE.Name = "cboAttendanceTYPE"
        Me.cboAttendanceTYPE.Size = New System.Drawing.Size(129, 21)
        Me.cboAttendanceTYPE.TabIndex = 59
        'mskDateTo
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(377, 47)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(85, 20)
        Me.mskDateTo.TabIndex = 89
        'butShowResult
        Me.butShowResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butShowResult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butShowResult.ForeColor = System.Drawing.Color.BlueViolet
        Me.butShowResult.Location = New System.Drawing.Point(756, 40)
        Me.butShowResult.Name = "butShowResult"
        Me.butShowResult.Size = New System.Drawing.Size(84, 25)
        Me.butShowResult.TabIndex = 90
        Me.butShowResult.Text = "&Load Register"
        Me.butShowResult.UseVisualStyleBackColor = True
        'lblTo
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(353, 50)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(21, 15)
        Me.lblTo.TabIndex = 84
        Me.lblTo.Text = "To"
        'mskDateFrom
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(266, 47)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(85, 20)
        Me.mskDateFrom.TabIndex = 88
        'lblFrom
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(229, 50)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 15)
        Me.lblFrom.TabIndex = 82
        Me.lblFrom.Text = "From"
        'mskAttenDate
        Me.mskAttenDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAttenDate.Location = New System.Drawing.Point(266, 48)
        Me.mskAttenDate.Mask = "00/00/0000"
        Me.mskAttenDate.Name = "mskAttenDate"
        Me.mskAttenDate.Size = New System.Drawing.Size(86, 20)
        Me.mskAttenDate.TabIndex = 75
        Me.mskAttenDate.Text = "01032009"
        Me.mskAttenDate.ValidatingType = GetType(Date)
        'lblDate
        Me.lblDate.AutoSize = True
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(221, 50)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(33, 15)
        Me.lblDate.TabIndex = 73
        Me.lblDate.Text = "Date"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(434, -1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 22)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Attendance Register"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'sprDatewise
        Me.sprDatewise.About = "3.0.2004.2005"
        Me.sprDatewise.AccessibleDescription = "sprDatewise, Sheet1, Row 0, Column 0, "
        Me.sprDatewise.BackColor = System.Drawing.Color.Transparent
        Me.sprDatewise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDatewise.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprDatewise.EditModeReplace = True
        Me.sprDatewise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDatewise.Location = New System.Drawing.Point(0, 98)
        Me.sprDatewise.Name = "sprDatewise"
        Me.sprDatewise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDatewise.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDatewise_Sheet1})
        Me.sprDatewise.Size = New System.Drawing.Size(1017, 522)
        Me.sprDatewise.TabIndex = 40
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDatewise.TextTipAppearance = TipAppearance1
        'sprDatewise_Sheet1
        Me.sprDatewise_Sheet1.Reset()
        Me.sprDatewise_Sheet1.SheetName = "Sheet1"
        Me.sprDatewise_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDatewise_Sheet1.ColumnCount = 18
        Me.sprDatewise_Sheet1.ColumnHeader.RowCount = 2
        Me.sprDatewise_Sheet1.RowCount = 50
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Code"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Shift"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Shift In Time"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Shift Out Time"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "IN"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "OUT"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Worked (Hr)"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total (Hrs)"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Extra (Hrs)"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Late Hr."
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Early Hr."
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Status"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Request"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 16).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Modified By"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 17).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Remark"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "  "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "  "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "  "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "  "
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDatewise_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprDatewise_Sheet1.ColumnHeader.Rows.Get(1).Height = 17.0!
        Me.sprDatewise_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprDatewise_Sheet1.Columns.Get(0).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(0).Width = 58.0!
        Me.sprDatewise_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDatewise_Sheet1.Columns.Get(1).Label = "  "
        Me.sprDatewise_Sheet1.Columns.Get(1).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprDatewise_Sheet1.Columns.Get(1).Width = 79.0!
        Me.sprDatewise_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprDatewise_Sheet1.Columns.Get(2).Label = "  "
        Me.sprDatewise_Sheet1.Columns.Get(2).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprDatewise_Sheet1.Columns.Get(2).Width = 174.0!
        Me.sprDatewise_Sheet1.Columns.Get(3).Locked = False
        Me.sprDatewise_Sheet1.Columns.Get(3).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(3).Width = 49.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 11, 25, 16, 26, 20, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2009, 11, 25, 16, 26, 20, 0)
        DateTimeCellType1.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.sprDatewise_Sheet1.Columns.Get(4).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(4).Width = 61.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 11, 25, 16, 27, 10, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2009, 11, 25, 16, 27, 10, 0)
        DateTimeCellType2.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(5).CellType = DateTimeCellType2
        Me.sprDatewise_Sheet1.Columns.Get(5).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(5).Width = 55.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 11, 27, 12, 56, 44, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2009, 11, 27, 12, 56, 44, 0)
        DateTimeCellType3.UserDefinedFormat = "HH:mm"
        Me.sprDatewise_Sheet1.Columns.Get(6).CellType = DateTimeCellType3
        Me.sprDatewise_Sheet1.Columns.Get(6).Locked = False
        Me.sprDatewise_Sheet1.Columns.Get(6).Width = 44.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 11, 27, 12, 56, 44, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2009, 11, 27, 12, 56, 44, 0)
        DateTimeCellType4.UserDefinedFormat = "HH:mm"
        Me.sprDatewise_Sheet1.Columns.Get(7).CellType = DateTimeCellType4
        Me.sprDatewise_Sheet1.Columns.Get(7).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(7).Width = 46.0!
        Me.sprDatewise_Sheet1.Columns.Get(8).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(8).Width = 59.0!
        Me.sprDatewise_Sheet1.Columns.Get(9).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(9).Width = 55.0!
        Me.sprDatewise_Sheet1.Columns.Get(10).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(10).Width = 47.0!
        Me.sprDatewise_Sheet1.Columns.Get(11).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(11).Width = 37.0!
        Me.sprDatewise_Sheet1.Columns.Get(12).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(12).Width = 52.0!
        Me.sprDatewise_Sheet1.Columns.Get(13).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(14).Label = "  "
        Me.sprDatewise_Sheet1.Columns.Get(14).Width = 53.0!
        Me.sprDatewise_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(15).Label = "  "
        Me.sprDatewise_Sheet1.Columns.Get(15).Width = 57.0!
        Me.sprDatewise_Sheet1.Columns.Get(16).Width = 63.0!
        Me.sprDatewise_Sheet1.Columns.Get(17).Width = 194.0!
        Me.sprDatewise_Sheet1.PrintInfo.BestFitCols = True
        Me.sprDatewise_Sheet1.PrintInfo.Footer = ""
        Me.sprDatewise_Sheet1.PrintInfo.Header = ""
        Me.sprDatewise_Sheet1.PrintInfo.JobName = ""
        Me.sprDatewise_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprDatewise_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDatewise_Sheet1.RowHeader.Columns.Get(0).Width = 39.0!
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDatewise_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprDatewise_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDatewise_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprMonthlyRegister
        Me.sprMonthlyRegister.About = "3.0.2004.2005"
        Me.sprMonthlyRegister.AccessibleDescription = "sprMonthlyRegister, Sheet1, Row 0, Column 0, "
        Me.sprMonthlyRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprMonthlyRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMonthlyRegister.EditModeReplace = True
        Me.sprMonthlyRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister.Location = New System.Drawing.Point(0, 98)
        Me.sprMonthlyRegister.Name = "sprMonthlyRegister"
        Me.sprMonthlyRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMonthlyRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMonthlyRegister_Sheet1})
        Me.sprMonthlyRegister.Size = New System.Drawing.Size(1017, 522)
        Me.sprMonthlyRegister.TabIndex = 41
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMonthlyRegister.TextTipAppearance = TipAppearance2
        Me.ToolTip1.SetToolTip(Me.sprMonthlyRegister, "Monthly Register")
        'sprMonthlyRegister_Sheet1
        Me.sprMonthlyRegister_Sheet1.Reset()
        Me.sprMonthlyRegister_Sheet1.SheetName = "Sheet1"
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMonthlyRegister_Sheet1.ColumnCount = 10
        Me.sprMonthlyRegister_Sheet1.RowCount = 50
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp. Code"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Details"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Label = "Emp. Code"
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Locked = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Width = 71.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Locked = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Width = 170.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Label = "Details"
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Locked = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Width = 147.0!
        Me.sprMonthlyRegister_Sheet1.FrozenColumnCount = 3
        Me.sprMonthlyRegister_Sheet1.PrintInfo.BestFitCols = True
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Footer = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Header = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.JobName = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprMonthlyRegister_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprMonthlyRegister_Sheet1.RowHeader.Columns.Get(0).Width = 39.0!
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMonthlyRegister_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprMonthlyRegister.SetViewportLeftColumn(0, 0, 3)
        Me.sprMonthlyRegister.SetActiveViewport(0, 0, -1)
        'ToolTip1
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        'frmMultipleInstancesAttendanceCalculation
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 733)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.sprDatewise)
        Me.Controls.Add(Me.sprMonthlyRegister)
        Me.Name = "frmMultipleInstancesAttendanceCalculation"
        Me.Text = "Attendance Register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprDatewise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDatewise_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
