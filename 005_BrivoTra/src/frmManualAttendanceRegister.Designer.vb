Partial Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManualAttendanceRegister))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnImportAttendance = New System.Windows.Forms.Button()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.cmdFillLeave = New System.Windows.Forms.Button()
        Me.sprMonthlyRegister = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarkSelectedColumnAsHolidayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkWeekdayCumHoliday = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshFromLeaveManagemntToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshEmployeeAttendenceAsErToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprMonthlyRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtHalfDayWorkingHrs = New System.Windows.Forms.TextBox()
        Me.txtFullDayHrs = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboWeekoffDay = New System.Windows.Forms.ComboBox()
        Me.cboWeekOffday2 = New System.Windows.Forms.ComboBox()
        Me.cboDayOff = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveCodes = New System.Windows.Forms.Button()
        Me.sprCodeSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprCodeSheet_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprCodeSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCodeSheet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnImportAttendance)
        Me.Panel1.Controls.Add(Me.lblReadOnly)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.cboClass)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.lblMonth)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Controls.Add(Me.lblHeader)
        Me.Panel1.Controls.Add(Me.lblCompanyName)
        Me.Panel1.Controls.Add(Me.cmdFillLeave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 44)
        Me.Panel1.TabIndex = 39
        '
        'btnImportAttendance
        '
        Me.btnImportAttendance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportAttendance.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnImportAttendance.Location = New System.Drawing.Point(705, 15)
        Me.btnImportAttendance.Name = "btnImportAttendance"
        Me.btnImportAttendance.Size = New System.Drawing.Size(104, 23)
        Me.btnImportAttendance.TabIndex = 95
        Me.btnImportAttendance.Text = "Import Attendance"
        Me.btnImportAttendance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnImportAttendance, "Save Attendance Register")
        Me.btnImportAttendance.UseVisualStyleBackColor = True
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(274, 3)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(66, 13)
        Me.lblReadOnly.TabIndex = 93
        Me.lblReadOnly.Text = "Read Only"
        Me.lblReadOnly.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
        Me.cboBranch.Location = New System.Drawing.Point(3, 20)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(91, 21)
        Me.cboBranch.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Branch"
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(863, 15)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(58, 23)
        Me.btnDelete.TabIndex = 90
        Me.btnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete Attendance Register")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cboClass
        '
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 250
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
        Me.cboClass.Location = New System.Drawing.Point(96, 20)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(91, 21)
        Me.cboClass.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(96, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Class"
        '
        'cmdSave
        '
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave.Location = New System.Drawing.Point(810, 15)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(51, 23)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save Attendance Register")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", ""})
        Me.cboMonth.Location = New System.Drawing.Point(193, 19)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(91, 21)
        Me.cboMonth.TabIndex = 2
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblMonth.Location = New System.Drawing.Point(190, 3)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(42, 13)
        Me.lblMonth.TabIndex = 83
        Me.lblMonth.Text = "Month"
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose.Location = New System.Drawing.Point(923, 15)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(57, 23)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close Attendance Register")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblHeader.Location = New System.Drawing.Point(308, 22)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(383, 15)
        Me.lblHeader.TabIndex = 84
        Me.lblHeader.Text = "Attendance Register from Fri,01/01/2008 to Sat,02/02/2008"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(974, 16)
        Me.lblCompanyName.TabIndex = 47
        Me.lblCompanyName.Text = "Sample Enterprises Limited"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFillLeave
        '
        Me.cmdFillLeave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFillLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFillLeave.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdFillLeave.Location = New System.Drawing.Point(661, 15)
        Me.cmdFillLeave.Name = "cmdFillLeave"
        Me.cmdFillLeave.Size = New System.Drawing.Size(148, 23)
        Me.cmdFillLeave.TabIndex = 94
        Me.cmdFillLeave.Text = "Fill From Leave Managment"
        Me.cmdFillLeave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFillLeave.UseVisualStyleBackColor = True
        Me.cmdFillLeave.Visible = False
        '
        'sprMonthlyRegister
        '
        Me.sprMonthlyRegister.About = "3.0.2004.2005"
        Me.sprMonthlyRegister.AccessibleDescription = "sprMonthlyRegister, Sheet1, Row 0, Column 0, "
        Me.sprMonthlyRegister.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMonthlyRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMonthlyRegister.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprMonthlyRegister.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprMonthlyRegister.EditModeReplace = True
        Me.sprMonthlyRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprMonthlyRegister.Location = New System.Drawing.Point(3, 42)
        Me.sprMonthlyRegister.Name = "sprMonthlyRegister"
        Me.sprMonthlyRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMonthlyRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMonthlyRegister_Sheet1})
        Me.sprMonthlyRegister.Size = New System.Drawing.Size(977, 472)
        Me.sprMonthlyRegister.TabIndex = 3
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMonthlyRegister.TextTipAppearance = TipAppearance1
        Me.sprMonthlyRegister.TextTipDelay = 100
        Me.sprMonthlyRegister.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.FixedFocusOnly
        Me.ToolTip1.SetToolTip(Me.sprMonthlyRegister, "Attendance Register.Use the Attendance Codes givsn in sheet below to fill manual " & _
        "Atteandance Register.Paid Leaves of Employees required to give in Leave Manageme" & _
        "nt.")
        Me.sprMonthlyRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkSelectedColumnAsHolidayToolStripMenuItem, Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem, Me.mnuMarkWeekdayCumHoliday, Me.RefreshFromLeaveManagemntToolStripMenuItem, Me.PrintPreviewSheetToolStripMenuItem, Me.RefreshEmployeeAttendenceAsErToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(395, 158)
        '
        'MarkSelectedColumnAsHolidayToolStripMenuItem
        '
        Me.MarkSelectedColumnAsHolidayToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkSelectedColumnAsHolidayToolStripMenuItem.Name = "MarkSelectedColumnAsHolidayToolStripMenuItem"
        Me.MarkSelectedColumnAsHolidayToolStripMenuItem.Size = New System.Drawing.Size(394, 22)
        Me.MarkSelectedColumnAsHolidayToolStripMenuItem.Text = "Mark as Holiday (Selected / All Employees)"
        '
        'MarkSelectedColumnAsWeekdayOffToolStripMenuItem
        '
        Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem.Name = "MarkSelectedColumnAsWeekdayOffToolStripMenuItem"
        Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem.Size = New System.Drawing.Size(394, 22)
        Me.MarkSelectedColumnAsWeekdayOffToolStripMenuItem.Text = "Mark as Weekly Off (Selected / All Employees)"
        '
        'mnuMarkWeekdayCumHoliday
        '
        Me.mnuMarkWeekdayCumHoliday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMarkWeekdayCumHoliday.Name = "mnuMarkWeekdayCumHoliday"
        Me.mnuMarkWeekdayCumHoliday.Size = New System.Drawing.Size(394, 22)
        Me.mnuMarkWeekdayCumHoliday.Text = "Mark as Weekly Off cum Holiday (Selected / All Employees)"
        '
        'RefreshFromLeaveManagemntToolStripMenuItem
        '
        Me.RefreshFromLeaveManagemntToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshFromLeaveManagemntToolStripMenuItem.Name = "RefreshFromLeaveManagemntToolStripMenuItem"
        Me.RefreshFromLeaveManagemntToolStripMenuItem.Size = New System.Drawing.Size(394, 22)
        Me.RefreshFromLeaveManagemntToolStripMenuItem.Text = "Refresh Register from Leave Managemnt"
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(394, 22)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print / Preview Sheet"
        '
        'RefreshEmployeeAttendenceAsErToolStripMenuItem
        '
        Me.RefreshEmployeeAttendenceAsErToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshEmployeeAttendenceAsErToolStripMenuItem.Name = "RefreshEmployeeAttendenceAsErToolStripMenuItem"
        Me.RefreshEmployeeAttendenceAsErToolStripMenuItem.Size = New System.Drawing.Size(394, 22)
        Me.RefreshEmployeeAttendenceAsErToolStripMenuItem.Text = "Refresh Employee Attendence as per Weekly Off "
        '
        'sprMonthlyRegister_Sheet1
        '
        Me.sprMonthlyRegister_Sheet1.Reset()
        Me.sprMonthlyRegister_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMonthlyRegister_Sheet1.ColumnCount = 35
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.RowCount = 3
        Me.sprMonthlyRegister_Sheet1.RowCount = 50
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Department"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee Name"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Code"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 30
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = " A t t e n d a n c e "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "EmployeeID"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "1"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "2"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "3"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "4"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "5"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "6"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "7"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "8"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "9"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "10"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "11"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "12"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "13"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "14"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "15"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "16"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "17"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "18"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "19"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "20"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 25).Value = "21"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "22"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "23"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 28).Value = "24"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 29).Value = "25"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 30).Value = "26"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 31).Value = "27"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 32).Value = "28"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 33).Value = "29"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 34).Value = "30"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 3).RowSpan = 2
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "   "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 18).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 19).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 20).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 21).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 22).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 23).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 24).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 25).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 26).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 27).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 28).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 29).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 30).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 31).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 32).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 33).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(2, 34).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Visible = False
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Visible = False
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Width = 113.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Visible = False
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Width = 128.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Label = "   "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Locked = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Width = 195.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).Locked = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(4).Width = 44.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(5).CellType = TextCellType3
        Me.sprMonthlyRegister_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMonthlyRegister_Sheet1.Columns.Get(5).Label = " "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(5).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(6).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(6).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(7).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(7).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(8).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(8).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(9).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(9).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(10).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(10).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(11).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(11).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(12).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(12).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(13).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(13).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(14).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(14).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(15).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(15).Locked = False
        Me.sprMonthlyRegister_Sheet1.Columns.Get(15).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(16).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(16).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMonthlyRegister_Sheet1.Columns.Get(16).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(17).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(17).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(18).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(18).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(19).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(19).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(20).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(20).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(21).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(21).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(22).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(22).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(23).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(23).Locked = False
        Me.sprMonthlyRegister_Sheet1.Columns.Get(23).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(24).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(24).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(25).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(25).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(26).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(26).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(27).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(27).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(28).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(28).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(29).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(29).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(30).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(30).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(31).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(31).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(32).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(32).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(33).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(33).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(34).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(34).Width = 23.0!
        Me.sprMonthlyRegister_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMonthlyRegister_Sheet1.FrozenColumnCount = 4
        Me.sprMonthlyRegister_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Footer = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Header = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.JobName = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Printer = ""
        Me.sprMonthlyRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMonthlyRegister_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMonthlyRegister_Sheet1.Rows.Get(0).Height = 22.0!
        Me.sprMonthlyRegister_Sheet1.SelectionBackColor = System.Drawing.Color.White
        Me.sprMonthlyRegister_Sheet1.SelectionForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprMonthlyRegister.SetViewportLeftColumn(0, 0, 4)
        Me.sprMonthlyRegister.SetActiveViewport(0, 0, -1)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtHalfDayWorkingHrs)
        Me.GroupBox1.Controls.Add(Me.txtFullDayHrs)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboWeekoffDay)
        Me.GroupBox1.Controls.Add(Me.cboWeekOffday2)
        Me.GroupBox1.Controls.Add(Me.cboDayOff)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnSaveCodes)
        Me.GroupBox1.Controls.Add(Me.sprCodeSheet)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 510)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(978, 158)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'txtHalfDayWorkingHrs
        '
        Me.txtHalfDayWorkingHrs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHalfDayWorkingHrs.Location = New System.Drawing.Point(899, 59)
        Me.txtHalfDayWorkingHrs.Name = "txtHalfDayWorkingHrs"
        Me.txtHalfDayWorkingHrs.Size = New System.Drawing.Size(72, 21)
        Me.txtHalfDayWorkingHrs.TabIndex = 101
        Me.txtHalfDayWorkingHrs.Visible = False
        '
        'txtFullDayHrs
        '
        Me.txtFullDayHrs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullDayHrs.Location = New System.Drawing.Point(899, 32)
        Me.txtFullDayHrs.Name = "txtFullDayHrs"
        Me.txtFullDayHrs.Size = New System.Drawing.Size(72, 21)
        Me.txtFullDayHrs.TabIndex = 100
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(727, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 15)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Total No. of Hr(s) for Half Day"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(727, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 15)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Total No. of Hr(s) for Full Day"
        '
        'cboWeekoffDay
        '
        Me.cboWeekoffDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeekoffDay.FormattingEnabled = True
        Me.cboWeekoffDay.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cboWeekoffDay.Location = New System.Drawing.Point(609, 59)
        Me.cboWeekoffDay.Name = "cboWeekoffDay"
        Me.cboWeekoffDay.Size = New System.Drawing.Size(78, 23)
        Me.cboWeekoffDay.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.cboWeekoffDay, "Weekday off1")
        '
        'cboWeekOffday2
        '
        Me.cboWeekOffday2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeekOffday2.FormattingEnabled = True
        Me.cboWeekOffday2.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cboWeekOffday2.Location = New System.Drawing.Point(609, 85)
        Me.cboWeekOffday2.Name = "cboWeekOffday2"
        Me.cboWeekOffday2.Size = New System.Drawing.Size(78, 23)
        Me.cboWeekOffday2.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.cboWeekOffday2, "Week Day Off2")
        Me.cboWeekOffday2.Visible = False
        '
        'cboDayOff
        '
        Me.cboDayOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDayOff.FormattingEnabled = True
        Me.cboDayOff.Items.AddRange(New Object() {"1", "2"})
        Me.cboDayOff.Location = New System.Drawing.Point(609, 32)
        Me.cboDayOff.Name = "cboDayOff"
        Me.cboDayOff.Size = New System.Drawing.Size(49, 23)
        Me.cboDayOff.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me.cboDayOff, "No. of Weekday Off")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(466, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 15)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Week Day Off2"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(466, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(141, 15)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Number of Week Day Off"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(466, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Week Day Off1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Crimson
        Me.Label1.Location = New System.Drawing.Point(467, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(496, 25)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Note : Use the Attendance Codes as P,PA,WO,AP,HO etc. to mark the attendance of e" & _
        "mployee."
        '
        'btnSaveCodes
        '
        Me.btnSaveCodes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveCodes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCodes.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveCodes.Location = New System.Drawing.Point(877, 123)
        Me.btnSaveCodes.Name = "btnSaveCodes"
        Me.btnSaveCodes.Size = New System.Drawing.Size(94, 28)
        Me.btnSaveCodes.TabIndex = 88
        Me.btnSaveCodes.Text = "Save &Details"
        Me.ToolTip1.SetToolTip(Me.btnSaveCodes, "Click here to save Attendance Codes & Colors")
        Me.btnSaveCodes.UseVisualStyleBackColor = True
        '
        'sprCodeSheet
        '
        Me.sprCodeSheet.About = "3.0.2004.2005"
        Me.sprCodeSheet.AccessibleDescription = "sprCodeSheet, Sheet1, Row 0, Column 0, "
        Me.sprCodeSheet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCodeSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCodeSheet.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprCodeSheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprCodeSheet.Location = New System.Drawing.Point(3, 10)
        Me.sprCodeSheet.Name = "sprCodeSheet"
        Me.sprCodeSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCodeSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCodeSheet_Sheet1})
        Me.sprCodeSheet.Size = New System.Drawing.Size(461, 141)
        Me.sprCodeSheet.TabIndex = 54
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCodeSheet.TextTipAppearance = TipAppearance2
        Me.ToolTip1.SetToolTip(Me.sprCodeSheet, "Attendance Codes & Colors")
        Me.sprCodeSheet.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'sprCodeSheet_Sheet1
        '
        Me.sprCodeSheet_Sheet1.Reset()
        Me.sprCodeSheet_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCodeSheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCodeSheet_Sheet1.ColumnCount = 7
        Me.sprCodeSheet_Sheet1.ColumnHeader.RowCount = 2
        Me.sprCodeSheet_Sheet1.RowCount = 6
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 0).Value = "Present"
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 1).Value = "P"
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 4).Value = "Absent "
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 5).Value = "A"
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.Gainsboro
        Me.sprCodeSheet_Sheet1.Cells.Get(0, 6).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 0).Value = "First Half Present"
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 1).Value = "PA"
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 4).Value = "Second Half Present"
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 5).Value = "AP"
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(1, 6).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 0).Value = "Weekday Off"
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 1).Value = "WO"
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 4).Value = "Holiday"
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 5).Value = "HO"
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(2, 6).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 0).Value = "Paid Leave"
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 1).Value = "PL"
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 4).Value = "Unpaid Leave"
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 5).Value = "UL"
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCodeSheet_Sheet1.Cells.Get(3, 6).Locked = True
        TextCellType4.Multiline = True
        TextCellType4.ReadOnly = True
        TextCellType4.WordWrap = True
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 0).CellType = TextCellType4
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 0).RowSpan = 2
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 0).Value = "Weekday Off & Holiday on Same Day"
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 1).RowSpan = 2
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 1).Value = "WH"
        Me.sprCodeSheet_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.sprCodeSheet_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 7
        Me.sprCodeSheet_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprCodeSheet_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Attendance Codes & Colors"
        Me.sprCodeSheet_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCodeSheet_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCodeSheet_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCodeSheet_Sheet1.ColumnHeader.Rows.Get(0).Height = 12.0!
        Me.sprCodeSheet_Sheet1.ColumnHeader.Rows.Get(1).Height = 10.0!
        Me.sprCodeSheet_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.Columns.Get(0).Locked = True
        Me.sprCodeSheet_Sheet1.Columns.Get(0).Width = 107.0!
        Me.sprCodeSheet_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCodeSheet_Sheet1.Columns.Get(2).Width = 37.0!
        Me.sprCodeSheet_Sheet1.Columns.Get(3).Width = 9.0!
        Me.sprCodeSheet_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.Columns.Get(4).Locked = True
        Me.sprCodeSheet_Sheet1.Columns.Get(4).Width = 147.0!
        Me.sprCodeSheet_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCodeSheet_Sheet1.Columns.Get(6).Width = 38.0!
        Me.sprCodeSheet_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprCodeSheet_Sheet1.FrozenColumnCount = 4
        Me.sprCodeSheet_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCodeSheet_Sheet1.PrintInfo.Footer = ""
        Me.sprCodeSheet_Sheet1.PrintInfo.Header = ""
        Me.sprCodeSheet_Sheet1.PrintInfo.JobName = ""
        Me.sprCodeSheet_Sheet1.PrintInfo.Printer = ""
        Me.sprCodeSheet_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCodeSheet_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprCodeSheet_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCodeSheet_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCodeSheet_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCodeSheet_Sheet1.RowHeader.Visible = False
        Me.sprCodeSheet_Sheet1.Rows.Get(0).Height = 22.0!
        Me.sprCodeSheet_Sheet1.Rows.Get(5).Height = 22.0!
        Me.sprCodeSheet_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCodeSheet_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCodeSheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprCodeSheet.SetViewportLeftColumn(0, 0, 4)
        Me.sprCodeSheet.SetActiveViewport(0, 0, -1)
        '
        'frmManualAttendanceRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 723)
        Me.Controls.Add(Me.sprMonthlyRegister)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManualAttendanceRegister"
        Me.Text = "Attendance Register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprCodeSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCodeSheet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
