Partial Class frmManualAttendanceEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManualAttendanceEntry))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkEmployeewiseAttendanceEntry = New System.Windows.Forms.CheckBox
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboGroup = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.sprAttendanceEntry = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.sprAttendanceEntry_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnDelete = New System.Windows.Forms.Button
        Me.mskDate = New System.Windows.Forms.MaskedTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.pnlEmployeewiseAttendance = New System.Windows.Forms.Panel
        Me.mskToDate = New System.Windows.Forms.MaskedTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox
        Me.txtEmpCode = New System.Windows.Forms.TextBox
        Me.btnCloseEmpAtt = New System.Windows.Forms.Button
        Me.mskFromDate = New System.Windows.Forms.MaskedTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSaveEmpAtt = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.sprEmpAttendance = New FarPoint.Win.Spread.FpSpread
        Me.sprEmpAttendance_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.sprAttendanceEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprAttendanceEntry_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlEmployeewiseAttendance.SuspendLayout()
        CType(Me.sprEmpAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmpAttendance_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Group"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"ALL"})
        Me.cboBranch.Location = New System.Drawing.Point(292, 2)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(129, 26)
        Me.cboBranch.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkEmployeewiseAttendanceEntry)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1355, 51)
        Me.Panel1.TabIndex = 12
        '
        'chkEmployeewiseAttendanceEntry
        '
        Me.chkEmployeewiseAttendanceEntry.AutoSize = True
        Me.chkEmployeewiseAttendanceEntry.BackColor = System.Drawing.Color.Transparent
        Me.chkEmployeewiseAttendanceEntry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmployeewiseAttendanceEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmployeewiseAttendanceEntry.Location = New System.Drawing.Point(865, 20)
        Me.chkEmployeewiseAttendanceEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmployeewiseAttendanceEntry.Name = "chkEmployeewiseAttendanceEntry"
        Me.chkEmployeewiseAttendanceEntry.Size = New System.Drawing.Size(258, 22)
        Me.chkEmployeewiseAttendanceEntry.TabIndex = 13
        Me.chkEmployeewiseAttendanceEntry.Text = "Employeewise Attendance Register"
        Me.chkEmployeewiseAttendanceEntry.UseVisualStyleBackColor = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblDeductorName.Location = New System.Drawing.Point(12, 25)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(53, 17)
        Me.lblDeductorName.TabIndex = 12
        Me.lblDeductorName.Text = "Group"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(536, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Attendance Entry Form"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(216, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 18)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Branch"
        '
        'cboGroup
        '
        Me.cboGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroup.DropDownWidth = 350
        Me.cboGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Items.AddRange(New Object() {"ALL"})
        Me.cboGroup.Location = New System.Drawing.Point(77, 2)
        Me.cboGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(129, 26)
        Me.cboGroup.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(431, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Department"
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 350
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Items.AddRange(New Object() {"ALL"})
        Me.cboDepartment.Location = New System.Drawing.Point(537, 2)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(129, 26)
        Me.cboDepartment.TabIndex = 15
        '
        'sprAttendanceEntry
        '
        Me.sprAttendanceEntry.About = "3.0.2004.2005"
        Me.sprAttendanceEntry.AccessibleDescription = "sprAttendanceEntry, Sheet1, Row 0, Column 0, "
        Me.sprAttendanceEntry.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAttendanceEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAttendanceEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprAttendanceEntry.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprAttendanceEntry.EditModeReplace = True
        Me.sprAttendanceEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttendanceEntry.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprAttendanceEntry.Location = New System.Drawing.Point(11, 38)
        Me.sprAttendanceEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAttendanceEntry.Name = "sprAttendanceEntry"
        Me.sprAttendanceEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAttendanceEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAttendanceEntry_Sheet1})
        Me.sprAttendanceEntry.Size = New System.Drawing.Size(1139, 711)
        Me.sprAttendanceEntry.TabIndex = 19
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAttendanceEntry.TextTipAppearance = TipAppearance1
        Me.sprAttendanceEntry.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprAttendanceEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.ToolStripSeparator1, Me.PrintSheetToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 76)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'PrintSheetToolStripMenuItem
        '
        Me.PrintSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintSheetToolStripMenuItem.Name = "PrintSheetToolStripMenuItem"
        Me.PrintSheetToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintSheetToolStripMenuItem.Text = "Print Sheet"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.ToolStripMenuItem1.Text = "Export Sheet"
        '
        'sprAttendanceEntry_Sheet1
        '
        Me.sprAttendanceEntry_Sheet1.Reset()
        Me.sprAttendanceEntry_Sheet1.SheetName = "Sheet1"
        Me.sprAttendanceEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAttendanceEntry_Sheet1.ColumnCount = 14
        Me.sprAttendanceEntry_Sheet1.RowCount = 70
        Me.sprAttendanceEntry_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Emp. Code"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "First Name"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Middle Name"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Last Name"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Shift Name"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Shift IN Time"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Shift OUT Time"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Office IN Time"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Office OUT Time"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "EmployeeID"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Branch"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Department"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Class"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttendanceEntry_Sheet1.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(0).Visible = False
        Me.sprAttendanceEntry_Sheet1.Columns.Get(1).Label = "Emp. Code"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(1).Width = 84.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(2).Label = "First Name"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(2).Width = 106.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(3).Label = "Middle Name"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(3).Width = 89.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(4).Label = "Last Name"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(4).Width = 94.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprAttendanceEntry_Sheet1.Columns.Get(5).Label = "Shift Name"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(5).Width = 129.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType1.TimeDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        Me.sprAttendanceEntry_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprAttendanceEntry_Sheet1.Columns.Get(6).Label = "Shift IN Time"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(6).Width = 118.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType2.TimeDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        Me.sprAttendanceEntry_Sheet1.Columns.Get(7).CellType = DateTimeCellType2
        Me.sprAttendanceEntry_Sheet1.Columns.Get(7).Label = "Shift OUT Time"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(7).Width = 102.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(8).AllowAutoFilter = True
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType3.TimeDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        Me.sprAttendanceEntry_Sheet1.Columns.Get(8).CellType = DateTimeCellType3
        Me.sprAttendanceEntry_Sheet1.Columns.Get(8).Label = "Office IN Time"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(8).Width = 95.0!
        Me.sprAttendanceEntry_Sheet1.Columns.Get(9).AllowAutoFilter = True
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType4.TimeDefault = New Date(2009, 6, 19, 11, 54, 49, 0)
        Me.sprAttendanceEntry_Sheet1.Columns.Get(9).CellType = DateTimeCellType4
        Me.sprAttendanceEntry_Sheet1.Columns.Get(9).Label = "Office OUT Time"
        Me.sprAttendanceEntry_Sheet1.Columns.Get(9).Width = 120.0!
        Me.sprAttendanceEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttendanceEntry_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAttendanceEntry_Sheet1.RowHeader.Columns.Get(0).Width = 36.0!
        Me.sprAttendanceEntry_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttendanceEntry_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttendanceEntry_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttendanceEntry_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttendanceEntry_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprAttendanceEntry_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAttendanceEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprAttendanceEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cboDepartment)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.cboGroup)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.sprAttendanceEntry)
        Me.Panel2.Controls.Add(Me.pnlEmployeewiseAttendance)
        Me.Panel2.Location = New System.Drawing.Point(4, 52)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1351, 826)
        Me.Panel2.TabIndex = 20
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(1012, 6)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(87, 28)
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click here to delete Attendance Entries")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'mskDate
        '
        Me.mskDate.Location = New System.Drawing.Point(725, 4)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(132, 22)
        Me.mskDate.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.mskDate, "Enter the Date on which you want to make the In / Out entries or to see the Atte" & _
                "andance of entered date.Just enter the date & press ""Enter""")
        Me.mskDate.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(673, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 18)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Date"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(1107, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 28)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to Exit")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(917, 6)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 28)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save the Attendace Entries")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pnlEmployeewiseAttendance
        '
        Me.pnlEmployeewiseAttendance.BackColor = System.Drawing.Color.Transparent
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.cboEmployeeName)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.mskToDate)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.Label9)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.txtEmpCode)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.btnCloseEmpAtt)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.mskFromDate)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.Label6)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.btnSaveEmpAtt)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.Label7)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.Label8)
        Me.pnlEmployeewiseAttendance.Controls.Add(Me.sprEmpAttendance)
        Me.pnlEmployeewiseAttendance.Location = New System.Drawing.Point(-8, -1)
        Me.pnlEmployeewiseAttendance.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlEmployeewiseAttendance.Name = "pnlEmployeewiseAttendance"
        Me.pnlEmployeewiseAttendance.Size = New System.Drawing.Size(1265, 826)
        Me.pnlEmployeewiseAttendance.TabIndex = 25
        Me.pnlEmployeewiseAttendance.Visible = False
        '
        'mskToDate
        '
        Me.mskToDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskToDate.Location = New System.Drawing.Point(845, 6)
        Me.mskToDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskToDate.Mask = "00/00/0000"
        Me.mskToDate.Name = "mskToDate"
        Me.mskToDate.Size = New System.Drawing.Size(94, 22)
        Me.mskToDate.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.mskToDate, "Enter the Date on which you want to make the In / Out entries or to see the Atte" & _
                "andance of entered date.Just enter the date & press ""Enter""")
        Me.mskToDate.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(776, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 18)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "To Date"
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.DropDownWidth = 350
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Items.AddRange(New Object() {"ALL"})
        Me.cboEmployeeName.Location = New System.Drawing.Point(323, 6)
        Me.cboEmployeeName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(268, 26)
        Me.cboEmployeeName.TabIndex = 26
        '
        'txtEmpCode
        '
        Me.txtEmpCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpCode.Location = New System.Drawing.Point(93, 6)
        Me.txtEmpCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.Size = New System.Drawing.Size(94, 22)
        Me.txtEmpCode.TabIndex = 25
        '
        'btnCloseEmpAtt
        '
        Me.btnCloseEmpAtt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseEmpAtt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseEmpAtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseEmpAtt.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseEmpAtt.Location = New System.Drawing.Point(1071, 5)
        Me.btnCloseEmpAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseEmpAtt.Name = "btnCloseEmpAtt"
        Me.btnCloseEmpAtt.Size = New System.Drawing.Size(87, 28)
        Me.btnCloseEmpAtt.TabIndex = 24
        Me.btnCloseEmpAtt.Text = "&Close"
        Me.btnCloseEmpAtt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnCloseEmpAtt, "Click here to Exit from Employeewise Attendance register.")
        Me.btnCloseEmpAtt.UseVisualStyleBackColor = True
        '
        'mskFromDate
        '
        Me.mskFromDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFromDate.Location = New System.Drawing.Point(679, 6)
        Me.mskFromDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskFromDate.Mask = "00/00/0000"
        Me.mskFromDate.Name = "mskFromDate"
        Me.mskFromDate.Size = New System.Drawing.Size(94, 22)
        Me.mskFromDate.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.mskFromDate, "Enter the Date on which you want to make the In / Out entries or to see the Atte" & _
                "andance of entered date.Just enter the date & press ""Enter""")
        Me.mskFromDate.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(591, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 18)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "From Date"
        '
        'btnSaveEmpAtt
        '
        Me.btnSaveEmpAtt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveEmpAtt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveEmpAtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveEmpAtt.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveEmpAtt.Location = New System.Drawing.Point(977, 5)
        Me.btnSaveEmpAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveEmpAtt.Name = "btnSaveEmpAtt"
        Me.btnSaveEmpAtt.Size = New System.Drawing.Size(87, 28)
        Me.btnSaveEmpAtt.TabIndex = 20
        Me.btnSaveEmpAtt.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSaveEmpAtt, "Click here to save the Attendace Entries")
        Me.btnSaveEmpAtt.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(188, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 18)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Employee Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Emp.Code"
        '
        'sprEmpAttendance
        '
        Me.sprEmpAttendance.About = "3.0.2004.2005"
        Me.sprEmpAttendance.AccessibleDescription = "sprEmpAttendance, Sheet1, Row 0, Column 0, "
        Me.sprEmpAttendance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmpAttendance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmpAttendance.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEmpAttendance.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprEmpAttendance.EditModeReplace = True
        Me.sprEmpAttendance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpAttendance.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmpAttendance.Location = New System.Drawing.Point(7, 36)
        Me.sprEmpAttendance.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEmpAttendance.Name = "sprEmpAttendance"
        Me.sprEmpAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmpAttendance.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmpAttendance_Sheet1})
        Me.sprEmpAttendance.Size = New System.Drawing.Size(1151, 660)
        Me.sprEmpAttendance.TabIndex = 19
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmpAttendance.TextTipAppearance = TipAppearance2
        Me.sprEmpAttendance.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprEmpAttendance.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprEmpAttendance_Sheet1
        '
        Me.sprEmpAttendance_Sheet1.Reset()
        Me.sprEmpAttendance_Sheet1.SheetName = "Sheet1"
        Me.sprEmpAttendance_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmpAttendance_Sheet1.ColumnCount = 12
        Me.sprEmpAttendance_Sheet1.RowCount = 70
        Me.sprEmpAttendance_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Att. Date"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Shift"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rotation"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Shift Id"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Designation"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Department"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Class"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Shift IN"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Shift OUT"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Office IN"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Office OUT"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpAttendance_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEmpAttendance_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmpAttendance_Sheet1.ColumnHeader.Rows.Get(0).Height = 36.0!
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2009, 12, 30, 15, 31, 7, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2009, 12, 30, 15, 31, 7, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmpAttendance_Sheet1.Columns.Get(0).CellType = DateTimeCellType5
        Me.sprEmpAttendance_Sheet1.Columns.Get(0).Label = "Att. Date"
        Me.sprEmpAttendance_Sheet1.Columns.Get(0).Locked = True
        Me.sprEmpAttendance_Sheet1.Columns.Get(0).Width = 114.0!
        Me.sprEmpAttendance_Sheet1.Columns.Get(1).Label = "Shift"
        Me.sprEmpAttendance_Sheet1.Columns.Get(1).Locked = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(1).Width = 126.0!
        Me.sprEmpAttendance_Sheet1.Columns.Get(2).Label = "Rotation"
        Me.sprEmpAttendance_Sheet1.Columns.Get(2).Visible = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(3).Label = "Shift Id"
        Me.sprEmpAttendance_Sheet1.Columns.Get(3).Visible = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(4).Label = "Branch"
        Me.sprEmpAttendance_Sheet1.Columns.Get(4).Visible = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(5).Label = "Designation"
        Me.sprEmpAttendance_Sheet1.Columns.Get(5).Visible = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(6).Label = "Department"
        Me.sprEmpAttendance_Sheet1.Columns.Get(6).Visible = False
        Me.sprEmpAttendance_Sheet1.Columns.Get(7).Label = "Class"
        Me.sprEmpAttendance_Sheet1.Columns.Get(7).Visible = False
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2009, 12, 30, 15, 31, 55, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.TimeDefault = New Date(2009, 12, 30, 15, 31, 55, 0)
        DateTimeCellType6.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprEmpAttendance_Sheet1.Columns.Get(8).CellType = DateTimeCellType6
        Me.sprEmpAttendance_Sheet1.Columns.Get(8).Label = "Shift IN"
        Me.sprEmpAttendance_Sheet1.Columns.Get(8).Locked = True
        Me.sprEmpAttendance_Sheet1.Columns.Get(8).Width = 146.0!
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2009, 12, 30, 15, 31, 55, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.TimeDefault = New Date(2009, 12, 30, 15, 31, 55, 0)
        DateTimeCellType7.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprEmpAttendance_Sheet1.Columns.Get(9).CellType = DateTimeCellType7
        Me.sprEmpAttendance_Sheet1.Columns.Get(9).Label = "Shift OUT"
        Me.sprEmpAttendance_Sheet1.Columns.Get(9).Locked = True
        Me.sprEmpAttendance_Sheet1.Columns.Get(9).Width = 132.0!
        Me.sprEmpAttendance_Sheet1.Columns.Get(10).AllowAutoFilter = True
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2009, 12, 31, 10, 50, 42, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.TimeDefault = New Date(2009, 12, 31, 10, 50, 42, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.sprEmpAttendance_Sheet1.Columns.Get(10).CellType = DateTimeCellType8
        Me.sprEmpAttendance_Sheet1.Columns.Get(10).Label = "Office IN"
        Me.sprEmpAttendance_Sheet1.Columns.Get(10).Width = 157.0!
        Me.sprEmpAttendance_Sheet1.Columns.Get(11).AllowAutoFilter = True
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType9.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2009, 12, 31, 10, 51, 9, 0)
        DateTimeCellType9.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType9.TimeDefault = New Date(2009, 12, 31, 10, 51, 9, 0)
        DateTimeCellType9.UserDefinedFormat = "dd/MM/yyyy hh:mm:ss tt"
        Me.sprEmpAttendance_Sheet1.Columns.Get(11).CellType = DateTimeCellType9
        Me.sprEmpAttendance_Sheet1.Columns.Get(11).Label = "Office OUT"
        Me.sprEmpAttendance_Sheet1.Columns.Get(11).Width = 151.0!
        Me.sprEmpAttendance_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmpAttendance_Sheet1.RowHeader.Columns.Get(0).Width = 36.0!
        Me.sprEmpAttendance_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpAttendance_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEmpAttendance_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmpAttendance_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpAttendance_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEmpAttendance_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmpAttendance_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprEmpAttendance_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmManualAttendanceEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1355, 912)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmManualAttendanceEntry"
        Me.Text = "Attendance Entry Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprAttendanceEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprAttendanceEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlEmployeewiseAttendance.ResumeLayout(False)
        Me.pnlEmployeewiseAttendance.PerformLayout()
        CType(Me.sprEmpAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmpAttendance_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
