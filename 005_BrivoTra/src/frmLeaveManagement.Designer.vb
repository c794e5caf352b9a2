Partial Class frmLeaveManagement
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLeaveManagement))
        Dim tipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblDeductorname = New System.Windows.Forms.Label
        Me.lblReadOnly = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblFY = New System.Windows.Forms.Label
        Me.cnxtHoliday = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModify = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.LeaveToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.txtLevel = New System.Windows.Forms.TextBox
        Me.txtEmpCode = New System.Windows.Forms.TextBox
        Me.sprLeaveHistory = New FarPoint.Win.Spread.FpSpread
        Me.sprLeaveHistory_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnF5 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.lblPeriodFrom = New System.Windows.Forms.Label
        Me.lblPeriodTo = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblJoinDate = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkDoNotShowLeftEmpoyee = New System.Windows.Forms.CheckBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblDisplayPeriod = New System.Windows.Forms.Label
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.cnxtHoliday.SuspendLayout()
        CType(Me.sprLeaveHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLeaveHistory_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblDeductorname)
        Me.Panel1.Controls.Add(Me.lblReadOnly)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 46)
        Me.Panel1.TabIndex = 1
        '
        'lblDeductorname
        '
        Me.lblDeductorname.AutoSize = True
        Me.lblDeductorname.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorname.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDeductorname.Location = New System.Drawing.Point(3, 22)
        Me.lblDeductorname.Name = "lblDeductorname"
        Me.lblDeductorname.Size = New System.Drawing.Size(107, 15)
        Me.lblDeductorname.TabIndex = 55
        Me.lblDeductorname.Text = "Deductor Name"
        Me.lblDeductorname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LeaveToolTip.SetToolTip(Me.lblDeductorname, "Leave management Employeewise.")
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(735, 18)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(73, 15)
        Me.lblReadOnly.TabIndex = 54
        Me.lblReadOnly.Text = "Read Only"
        Me.lblReadOnly.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(290, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(281, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Leave Management (Employeewise) for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LeaveToolTip.SetToolTip(Me.Label6, "Leave management Employeewise.")
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblFY.Location = New System.Drawing.Point(568, 6)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(104, 15)
        Me.lblFY.TabIndex = 52
        Me.lblFY.Text = "F.Y. 2008-2009" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LeaveToolTip.SetToolTip(Me.lblFY, "Selected F.Y.")
        '
        'cnxtHoliday
        '
        Me.cnxtHoliday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnxtHoliday.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModify, Me.mnuDelete, Me.mnuPrint})
        Me.cnxtHoliday.Name = "cnxtHoliday"
        Me.cnxtHoliday.Size = New System.Drawing.Size(228, 70)
        '
        'mnuModify
        '
        Me.mnuModify.Image = CType(resources.GetObject("mnuModify.Image"), System.Drawing.Image)
        Me.mnuModify.Name = "mnuModify"
        Me.mnuModify.Size = New System.Drawing.Size(227, 22)
        Me.mnuModify.Text = "Modify Leave Granted"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = CType(resources.GetObject("mnuDelete.Image"), System.Drawing.Image)
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(227, 22)
        Me.mnuDelete.Text = "Cancel Leave Granted"
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(227, 22)
        Me.mnuPrint.Text = "Print / Preview Leave History"
        '
        'txtDesignation
        '
        Me.txtDesignation.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.ForeColor = System.Drawing.Color.Navy
        Me.txtDesignation.Location = New System.Drawing.Point(102, 54)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ReadOnly = True
        Me.txtDesignation.Size = New System.Drawing.Size(287, 21)
        Me.txtDesignation.TabIndex = 49
        Me.txtDesignation.TabStop = False
        Me.LeaveToolTip.SetToolTip(Me.txtDesignation, "Employee Designation")
        '
        'txtLevel
        '
        Me.txtLevel.BackColor = System.Drawing.SystemColors.Window
        Me.txtLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel.ForeColor = System.Drawing.Color.Navy
        Me.txtLevel.Location = New System.Drawing.Point(522, 54)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.ReadOnly = True
        Me.txtLevel.Size = New System.Drawing.Size(287, 21)
        Me.txtLevel.TabIndex = 50
        Me.txtLevel.TabStop = False
        Me.LeaveToolTip.SetToolTip(Me.txtLevel, "Employee Level")
        '
        'txtEmpCode
        '
        Me.txtEmpCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmpCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCode.ForeColor = System.Drawing.Color.Navy
        Me.txtEmpCode.Location = New System.Drawing.Point(102, 30)
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.Size = New System.Drawing.Size(287, 21)
        Me.txtEmpCode.TabIndex = 65
        Me.txtEmpCode.TabStop = False
        Me.LeaveToolTip.SetToolTip(Me.txtEmpCode, "If you know the Employee Code , specify here and press enter")
        '
        'sprLeaveHistory
        '
        Me.sprLeaveHistory.About = "3.0.2004.2005"
        Me.sprLeaveHistory.AccessibleDescription = "sprLeaveHistory, Sheet1, Row 0, Column 0, "
        Me.sprLeaveHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLeaveHistory.ContextMenuStrip = Me.cnxtHoliday
        Me.sprLeaveHistory.EditModeReplace = True
        Me.sprLeaveHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveHistory.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprLeaveHistory.Location = New System.Drawing.Point(1, 132)
        Me.sprLeaveHistory.Name = "sprLeaveHistory"
        Me.sprLeaveHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLeaveHistory.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLeaveHistory_Sheet1})
        Me.sprLeaveHistory.Size = New System.Drawing.Size(1012, 370)
        Me.sprLeaveHistory.TabIndex = 5
        tipAppearance2.BackColor = System.Drawing.SystemColors.Info
        tipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLeaveHistory.TextTipAppearance = tipAppearance2
        Me.LeaveToolTip.SetToolTip(Me.sprLeaveHistory, "Leave History for selected F.Y.It can be saved by pressing F5 Key." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'sprLeaveHistory_Sheet1
        '
        Me.sprLeaveHistory_Sheet1.Reset()
        Me.sprLeaveHistory_Sheet1.SheetName = "Sheet1"
        Me.sprLeaveHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Spread Defaults
        '
        Me.sprLeaveHistory_Sheet1.ColumnCount = 11
        Me.sprLeaveHistory_Sheet1.ColumnHeader.RowCount = 2
        Me.sprLeaveHistory_Sheet1.RowCount = 30
        Me.sprLeaveHistory_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Leave Type"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Allowable Leaves"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Balance (on Approval Date)"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Days"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "From Date "
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "To Date"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Reason"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Approved By"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Approved On"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Application Date"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "LeaveStatus"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Leave Type"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Allowable Leaves"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Balance (as on date of approve)"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Days"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "From Date "
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "To Date"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Reason"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Approved By"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Approved On"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Application Date"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveHistory_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLeaveHistory_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLeaveHistory_Sheet1.ColumnHeader.Rows.Get(1).Height = 30.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(0).Label = "Leave Type"
        Me.sprLeaveHistory_Sheet1.Columns.Get(0).Width = 89.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.Navy
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).Label = "Allowable Leaves"
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).Locked = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLeaveHistory_Sheet1.Columns.Get(1).Width = 93.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.Navy
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).Label = "Balance (as on date of approve)"
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).Locked = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLeaveHistory_Sheet1.Columns.Get(2).Width = 87.0!
        NumberCellType1.DecimalPlaces = 1
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.sprLeaveHistory_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprLeaveHistory_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveHistory_Sheet1.Columns.Get(3).Label = "Days"
        Me.sprLeaveHistory_Sheet1.Columns.Get(3).Width = 59.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 2, 3, 17, 23, 8, 0)
        DateTimeCellType1.TimeDefault = New Date(2009, 2, 3, 17, 23, 8, 0)
        Me.sprLeaveHistory_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.sprLeaveHistory_Sheet1.Columns.Get(4).Label = "From Date "
        Me.sprLeaveHistory_Sheet1.Columns.Get(4).Width = 73.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 2, 3, 17, 23, 14, 0)
        DateTimeCellType2.TimeDefault = New Date(2009, 2, 3, 17, 23, 14, 0)
        Me.sprLeaveHistory_Sheet1.Columns.Get(5).CellType = DateTimeCellType2
        Me.sprLeaveHistory_Sheet1.Columns.Get(5).Label = "To Date"
        Me.sprLeaveHistory_Sheet1.Columns.Get(5).Locked = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(5).Width = 73.0!
        TextCellType1.Multiline = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(6).CellType = TextCellType1
        Me.sprLeaveHistory_Sheet1.Columns.Get(6).Label = "Reason"
        Me.sprLeaveHistory_Sheet1.Columns.Get(6).Width = 167.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.Navy
        Me.sprLeaveHistory_Sheet1.Columns.Get(7).Label = "Approved By"
        Me.sprLeaveHistory_Sheet1.Columns.Get(7).Locked = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(7).Width = 107.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.Navy
        Me.sprLeaveHistory_Sheet1.Columns.Get(8).Label = "Approved On"
        Me.sprLeaveHistory_Sheet1.Columns.Get(8).Locked = True
        Me.sprLeaveHistory_Sheet1.Columns.Get(8).Width = 140.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 2, 3, 10, 53, 2, 0)
        DateTimeCellType3.TimeDefault = New Date(2009, 2, 3, 10, 53, 2, 0)
        Me.sprLeaveHistory_Sheet1.Columns.Get(9).CellType = DateTimeCellType3
        Me.sprLeaveHistory_Sheet1.Columns.Get(9).Label = "Application Date"
        Me.sprLeaveHistory_Sheet1.Columns.Get(9).Width = 71.0!
        Me.sprLeaveHistory_Sheet1.Columns.Get(10).Visible = False
        Me.sprLeaveHistory_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.LockForeColor = System.Drawing.Color.Navy
        Me.sprLeaveHistory_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLeaveHistory_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveHistory_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLeaveHistory_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLeaveHistory_Sheet1.Rows.Get(8).Height = 18.0!
        Me.sprLeaveHistory_Sheet1.SelectionBackColor = System.Drawing.Color.Black
        Me.sprLeaveHistory_Sheet1.SelectionForeColor = System.Drawing.Color.Lime
        Me.sprLeaveHistory_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprLeaveHistory_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLeaveHistory_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLeaveHistory_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(952, 102)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 23)
        Me.btnSave.TabIndex = 72
        Me.btnSave.Text = "&Save"
        Me.LeaveToolTip.SetToolTip(Me.btnSave, "Prints the Leave Summary report for selected Employee & fro selected F.Y.")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(14, 345)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(191, 15)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Leave Summary (Read Only)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(1, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1012, 500)
        Me.Label11.TabIndex = 74
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(420, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Employee Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(5, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Designation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Employee Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(420, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 15)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Level"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(420, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Department"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Branch"
        '
        'btnF5
        '
        Me.btnF5.Location = New System.Drawing.Point(937, 670)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(75, 23)
        Me.btnF5.TabIndex = 55
        Me.btnF5.Text = "F5"
        Me.btnF5.UseVisualStyleBackColor = True
        Me.btnF5.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(418, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 15)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Leave History" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(5, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 15)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Select Month"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboMonth.Location = New System.Drawing.Point(101, 103)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(104, 21)
        Me.cboMonth.TabIndex = 75
        '
        'lblPeriodFrom
        '
        Me.lblPeriodFrom.AutoSize = True
        Me.lblPeriodFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodFrom.ForeColor = System.Drawing.Color.Black
        Me.lblPeriodFrom.Location = New System.Drawing.Point(694, 102)
        Me.lblPeriodFrom.Name = "lblPeriodFrom"
        Me.lblPeriodFrom.Size = New System.Drawing.Size(75, 13)
        Me.lblPeriodFrom.TabIndex = 76
        Me.lblPeriodFrom.Text = "01/01/2009"
        Me.lblPeriodFrom.Visible = False
        '
        'lblPeriodTo
        '
        Me.lblPeriodTo.AutoSize = True
        Me.lblPeriodTo.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodTo.ForeColor = System.Drawing.Color.Black
        Me.lblPeriodTo.Location = New System.Drawing.Point(795, 103)
        Me.lblPeriodTo.Name = "lblPeriodTo"
        Me.lblPeriodTo.Size = New System.Drawing.Size(75, 13)
        Me.lblPeriodTo.TabIndex = 77
        Me.lblPeriodTo.Text = "31/01/2009"
        Me.lblPeriodTo.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboBranch.Location = New System.Drawing.Point(102, 5)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(289, 23)
        Me.cboBranch.TabIndex = 78
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.lblJoinDate)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.chkDoNotShowLeftEmpoyee)
        Me.Panel2.Controls.Add(Me.lblStatus)
        Me.Panel2.Controls.Add(Me.lblDisplayPeriod)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.lblPeriodTo)
        Me.Panel2.Controls.Add(Me.lblPeriodFrom)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.cboMonth)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.sprLeaveHistory)
        Me.Panel2.Controls.Add(Me.cboDepartment)
        Me.Panel2.Controls.Add(Me.cboEmployeeName)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.btnF5)
        Me.Panel2.Controls.Add(Me.txtEmpCode)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtLevel)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtDesignation)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Location = New System.Drawing.Point(0, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 715)
        Me.Panel2.TabIndex = 53
        '
        'lblJoinDate
        '
        Me.lblJoinDate.AutoSize = True
        Me.lblJoinDate.BackColor = System.Drawing.Color.Transparent
        Me.lblJoinDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJoinDate.ForeColor = System.Drawing.Color.Black
        Me.lblJoinDate.Location = New System.Drawing.Point(279, 105)
        Me.lblJoinDate.Name = "lblJoinDate"
        Me.lblJoinDate.Size = New System.Drawing.Size(0, 15)
        Me.lblJoinDate.TabIndex = 108
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(211, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 15)
        Me.Label13.TabIndex = 107
        Me.Label13.Text = "Join Date:"
        '
        'chkDoNotShowLeftEmpoyee
        '
        Me.chkDoNotShowLeftEmpoyee.AutoSize = True
        Me.chkDoNotShowLeftEmpoyee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotShowLeftEmpoyee.Location = New System.Drawing.Point(817, 4)
        Me.chkDoNotShowLeftEmpoyee.Name = "chkDoNotShowLeftEmpoyee"
        Me.chkDoNotShowLeftEmpoyee.Size = New System.Drawing.Size(162, 17)
        Me.chkDoNotShowLeftEmpoyee.TabIndex = 106
        Me.chkDoNotShowLeftEmpoyee.Text = "Do Not Show Left Employees"
        Me.chkDoNotShowLeftEmpoyee.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(694, 105)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(222, 15)
        Me.lblStatus.TabIndex = 83
        Me.lblStatus.Text = "View Only as Payslip is generated"
        Me.lblStatus.Visible = False
        '
        'lblDisplayPeriod
        '
        Me.lblDisplayPeriod.AutoSize = True
        Me.lblDisplayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplayPeriod.ForeColor = System.Drawing.Color.Black
        Me.lblDisplayPeriod.Location = New System.Drawing.Point(420, 105)
        Me.lblDisplayPeriod.Name = "lblDisplayPeriod"
        Me.lblDisplayPeriod.Size = New System.Drawing.Size(258, 15)
        Me.lblDisplayPeriod.TabIndex = 82
        Me.lblDisplayPeriod.Text = "Period From 01/01/2009 To 31/01/2009"
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboDepartment.Location = New System.Drawing.Point(522, 5)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(289, 23)
        Me.cboDepartment.TabIndex = 80
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboEmployeeName.Location = New System.Drawing.Point(522, 30)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(289, 23)
        Me.cboEmployeeName.TabIndex = 79
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(1, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1012, 229)
        Me.Label12.TabIndex = 81
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLeaveManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLeaveManagement"
        Me.Text = "Leave Management"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.cnxtHoliday.ResumeLayout(False)
        CType(Me.sprLeaveHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLeaveHistory_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
