Partial Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance14 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttendanceRegister))
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType10 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType11 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType12 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType13 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType29 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType30 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance15 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance16 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance18 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance19 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprDatewise = New FarPoint.Win.Spread.FpSpread()
        Me.cmSpreadMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHideColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnhideColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreviewSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDatewise_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprCustomizeMonthlyRegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprCustomizeMonthlyRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprMonthlyRegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprMonthlyRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpCustomize = New System.Windows.Forms.GroupBox()
        Me.butOk = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.chkRecalculatedAttendance = New System.Windows.Forms.CheckBox()
        Me.butShowResult = New System.Windows.Forms.Button()
        Me.lblReadONly = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.mskAttenDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboAttendanceTYPE = New System.Windows.Forms.ComboBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.butCustomize = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSaveRegister = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpProgrBar = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.progrbar = New System.Windows.Forms.ProgressBar()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpProgBar = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ProgressBarl = New System.Windows.Forms.ProgressBar()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkHorizontalFormat = New System.Windows.Forms.CheckBox()
        Me.grpCustomizeDailyReg = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FpSpread4 = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.sprHorizontal = New FarPoint.Win.Spread.FpSpread()
        Me.sprHorizontal_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCloseHorizontal = New System.Windows.Forms.Button()
        Me.btnHorizontalOK = New System.Windows.Forms.Button()
        Me.sprHorizontalCustomize = New FarPoint.Win.Spread.FpSpread()
        Me.sprHorizontalCustomize_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.sprDatewise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmSpreadMenu.SuspendLayout()
        CType(Me.sprDatewise_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomizeMonthlyRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomizeMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCustomize.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpProgrBar.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpProgBar.SuspendLayout()
        Me.grpCustomizeDailyReg.SuspendLayout()
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHorizontal_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprHorizontalCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHorizontalCustomize_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprDatewise
        '
        Me.sprDatewise.About = "3.0.2004.2005"
        Me.sprDatewise.AccessibleDescription = "sprDatewise, Sheet1, Row 0, Column 0, "
        Me.sprDatewise.BackColor = System.Drawing.Color.Transparent
        Me.sprDatewise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDatewise.ContextMenuStrip = Me.cmSpreadMenu
        Me.sprDatewise.EditModeReplace = True
        Me.sprDatewise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDatewise.Location = New System.Drawing.Point(0, 119)
        Me.sprDatewise.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprDatewise.Name = "sprDatewise"
        Me.sprDatewise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDatewise.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDatewise_Sheet1})
        Me.sprDatewise.Size = New System.Drawing.Size(1250, 702)
        Me.sprDatewise.TabIndex = 36
        TipAppearance14.BackColor = System.Drawing.SystemColors.Info
        TipAppearance14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDatewise.TextTipAppearance = TipAppearance14
        Me.sprDatewise.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'cmSpreadMenu
        '
        Me.cmSpreadMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmSpreadMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHideColumn, Me.mnuUnhideColumn, Me.mnuPrintPreviewSheet, Me.mnuExport})
        Me.cmSpreadMenu.Name = "cmSpreadMenu"
        Me.cmSpreadMenu.Size = New System.Drawing.Size(230, 92)
        '
        'mnuHideColumn
        '
        Me.mnuHideColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuHideColumn.Name = "mnuHideColumn"
        Me.mnuHideColumn.Size = New System.Drawing.Size(229, 22)
        Me.mnuHideColumn.Text = "Hide Column"
        '
        'mnuUnhideColumn
        '
        Me.mnuUnhideColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUnhideColumn.Name = "mnuUnhideColumn"
        Me.mnuUnhideColumn.Size = New System.Drawing.Size(229, 22)
        Me.mnuUnhideColumn.Text = "Unhide Hidden Column"
        '
        'mnuPrintPreviewSheet
        '
        Me.mnuPrintPreviewSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrintPreviewSheet.Name = "mnuPrintPreviewSheet"
        Me.mnuPrintPreviewSheet.Size = New System.Drawing.Size(229, 22)
        Me.mnuPrintPreviewSheet.Text = "Print / Preview Sheet"
        '
        'mnuExport
        '
        Me.mnuExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(229, 22)
        Me.mnuExport.Text = "Export Sheet "
        '
        'sprDatewise_Sheet1
        '
        Me.sprDatewise_Sheet1.Reset()
        Me.sprDatewise_Sheet1.SheetName = "Sheet1"
        Me.sprDatewise_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDatewise_Sheet1.ColumnCount = 45
        Me.sprDatewise_Sheet1.ColumnHeader.RowCount = 2
        Me.sprDatewise_Sheet1.RowCount = 12
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "EmployeeID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Department"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Shift Name"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Emp. Code"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Name"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Timing"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Out Time"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Late (Hr.)"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Early Going (Hr.)"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Late Count"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Early Count"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Total Working Hours"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Extra Working Hour"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Attendance Status"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Approved Request Code"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Week Off1"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Weekly Off2"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Shift InTime"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Shift Out Time"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Half day"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Half Day In"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Half Day Out"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "HPattern"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "TimeFlexibility"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "HalfdayWorking Hr"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Full Day Working Hr."
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Grace Time IN"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Grace Time Out"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Combine Grace Applicable"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Combined Grace Period"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Break Start"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Break End"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Consider Extra Working Hr. for Half day & Full Day Calculation"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Delay In Time if multiple insatance of IN & OUT"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "Rotation ID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Rotation Date"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Current Shift"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "Level"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "Modified By"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Attendance Code ID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 43).Value = "Approve Request ID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 44).RowSpan = 2
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(0, 44).Value = "Employee Week Day Off"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "IN"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "OUT"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 40).Value = "ShiftID"
        Me.sprDatewise_Sheet1.ColumnHeader.Cells.Get(1, 41).Value = " "
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDatewise_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDatewise_Sheet1.ColumnHeader.Rows.Get(0).Height = 50.0!
        Me.sprDatewise_Sheet1.Columns.Get(0).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(0).Width = 78.0!
        Me.sprDatewise_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType14.Multiline = True
        TextCellType14.WordWrap = True
        Me.sprDatewise_Sheet1.Columns.Get(1).CellType = TextCellType14
        Me.sprDatewise_Sheet1.Columns.Get(1).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(1).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprDatewise_Sheet1.Columns.Get(1).Width = 119.0!
        Me.sprDatewise_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType36.Multiline = True
        Me.sprDatewise_Sheet1.Columns.Get(2).CellType = TextCellType36
        Me.sprDatewise_Sheet1.Columns.Get(2).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(2).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprDatewise_Sheet1.Columns.Get(2).Width = 108.0!
        Me.sprDatewise_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(3).CellType = TextCellType37
        Me.sprDatewise_Sheet1.Columns.Get(3).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(3).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(3).Width = 74.0!
        Me.sprDatewise_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(4).CellType = TextCellType38
        Me.sprDatewise_Sheet1.Columns.Get(4).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(4).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(4).Width = 92.0!
        Me.sprDatewise_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType39.Multiline = True
        Me.sprDatewise_Sheet1.Columns.Get(5).CellType = TextCellType39
        Me.sprDatewise_Sheet1.Columns.Get(5).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(5).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(5).Width = 191.0!
        Me.sprDatewise_Sheet1.Columns.Get(6).AllowAutoFilter = True
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 2, 25, 23, 8, 23, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2009, 2, 25, 23, 8, 23, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDatewise_Sheet1.Columns.Get(6).CellType = DateTimeCellType4
        Me.sprDatewise_Sheet1.Columns.Get(6).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(6).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(6).Width = 85.0!
        Me.sprDatewise_Sheet1.Columns.Get(7).AllowAutoFilter = True
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2009, 6, 20, 12, 8, 46, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2009, 6, 20, 12, 8, 46, 0)
        DateTimeCellType5.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(7).CellType = DateTimeCellType5
        Me.sprDatewise_Sheet1.Columns.Get(7).Label = "IN"
        Me.sprDatewise_Sheet1.Columns.Get(7).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(7).Width = 88.0!
        Me.sprDatewise_Sheet1.Columns.Get(8).AllowAutoFilter = True
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2009, 6, 20, 12, 9, 0, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.TimeDefault = New Date(2009, 6, 20, 12, 9, 0, 0)
        DateTimeCellType6.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(8).CellType = DateTimeCellType6
        Me.sprDatewise_Sheet1.Columns.Get(8).Label = "OUT"
        Me.sprDatewise_Sheet1.Columns.Get(8).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(8).Width = 88.0!
        Me.sprDatewise_Sheet1.Columns.Get(9).AllowAutoFilter = True
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(9).CellType = NumberCellType14
        Me.sprDatewise_Sheet1.Columns.Get(9).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(9).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(9).Width = 75.0!
        Me.sprDatewise_Sheet1.Columns.Get(10).AllowAutoFilter = True
        NumberCellType15.DecimalPlaces = 2
        NumberCellType15.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(10).CellType = NumberCellType15
        Me.sprDatewise_Sheet1.Columns.Get(10).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(10).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(10).Width = 99.0!
        Me.sprDatewise_Sheet1.Columns.Get(11).AllowAutoFilter = True
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 100.0R
        NumberCellType16.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(11).CellType = NumberCellType16
        Me.sprDatewise_Sheet1.Columns.Get(11).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(11).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(11).Width = 73.0!
        Me.sprDatewise_Sheet1.Columns.Get(12).AllowAutoFilter = True
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 100.0R
        NumberCellType17.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(12).CellType = NumberCellType17
        Me.sprDatewise_Sheet1.Columns.Get(12).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(12).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(12).Width = 78.0!
        Me.sprDatewise_Sheet1.Columns.Get(13).AllowAutoFilter = True
        NumberCellType18.DecimalPlaces = 2
        NumberCellType18.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(13).CellType = NumberCellType18
        Me.sprDatewise_Sheet1.Columns.Get(13).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(13).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(13).Width = 102.0!
        NumberCellType19.DecimalPlaces = 2
        NumberCellType19.MaximumValue = 99999.99R
        NumberCellType19.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(14).CellType = NumberCellType19
        Me.sprDatewise_Sheet1.Columns.Get(14).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(14).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(14).Width = 96.0!
        Me.sprDatewise_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprDatewise_Sheet1.Columns.Get(15).CellType = TextCellType40
        Me.sprDatewise_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(15).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(15).Width = 95.0!
        Me.sprDatewise_Sheet1.Columns.Get(16).AllowAutoFilter = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprDatewise_Sheet1.Columns.Get(16).CellType = ComboBoxCellType5
        Me.sprDatewise_Sheet1.Columns.Get(16).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(16).Width = 97.0!
        Me.sprDatewise_Sheet1.Columns.Get(17).CellType = TextCellType41
        Me.sprDatewise_Sheet1.Columns.Get(17).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(17).Width = 65.0!
        Me.sprDatewise_Sheet1.Columns.Get(18).CellType = TextCellType42
        Me.sprDatewise_Sheet1.Columns.Get(18).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(18).Width = 73.0!
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2009, 6, 20, 12, 9, 24, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.TimeDefault = New Date(2009, 6, 20, 12, 9, 24, 0)
        DateTimeCellType7.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(19).CellType = DateTimeCellType7
        Me.sprDatewise_Sheet1.Columns.Get(19).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(19).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(19).Width = 80.0!
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2009, 6, 20, 12, 9, 24, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.TimeDefault = New Date(2009, 6, 20, 12, 9, 24, 0)
        DateTimeCellType8.UserDefinedFormat = "HH:mm:ss"
        Me.sprDatewise_Sheet1.Columns.Get(20).CellType = DateTimeCellType8
        Me.sprDatewise_Sheet1.Columns.Get(20).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(20).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(20).Width = 88.0!
        Me.sprDatewise_Sheet1.Columns.Get(21).CellType = TextCellType43
        Me.sprDatewise_Sheet1.Columns.Get(21).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(21).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(21).Width = 83.0!
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2009, 2, 26, 18, 33, 21, 0)
        DateTimeCellType9.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType9.TimeDefault = New Date(2009, 2, 26, 18, 33, 21, 0)
        DateTimeCellType9.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprDatewise_Sheet1.Columns.Get(22).CellType = DateTimeCellType9
        Me.sprDatewise_Sheet1.Columns.Get(22).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(22).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(22).Width = 74.0!
        DateTimeCellType10.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType10.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType10.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType10.DateDefault = New Date(2009, 2, 26, 18, 33, 21, 0)
        DateTimeCellType10.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType10.TimeDefault = New Date(2009, 2, 26, 18, 33, 21, 0)
        DateTimeCellType10.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprDatewise_Sheet1.Columns.Get(23).CellType = DateTimeCellType10
        Me.sprDatewise_Sheet1.Columns.Get(23).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(23).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(23).Width = 86.0!
        Me.sprDatewise_Sheet1.Columns.Get(24).CellType = TextCellType44
        Me.sprDatewise_Sheet1.Columns.Get(24).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(24).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(24).Width = 64.0!
        Me.sprDatewise_Sheet1.Columns.Get(25).CellType = CheckBoxCellType5
        Me.sprDatewise_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(25).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(25).Visible = False
        NumberCellType20.DecimalPlaces = 2
        NumberCellType20.MaximumValue = 100.0R
        NumberCellType20.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(26).CellType = NumberCellType20
        Me.sprDatewise_Sheet1.Columns.Get(26).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(26).Visible = False
        NumberCellType21.DecimalPlaces = 2
        NumberCellType21.MaximumValue = 100.0R
        NumberCellType21.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(27).CellType = NumberCellType21
        Me.sprDatewise_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprDatewise_Sheet1.Columns.Get(27).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(27).Visible = False
        NumberCellType22.DecimalPlaces = 0
        NumberCellType22.MaximumValue = 999999.0R
        NumberCellType22.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(28).CellType = NumberCellType22
        Me.sprDatewise_Sheet1.Columns.Get(28).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(28).Visible = False
        NumberCellType23.DecimalPlaces = 0
        NumberCellType23.MaximumValue = 999999.0R
        NumberCellType23.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(29).CellType = NumberCellType23
        Me.sprDatewise_Sheet1.Columns.Get(29).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(29).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(30).CellType = CheckBoxCellType6
        Me.sprDatewise_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(30).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(30).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(30).Width = 69.0!
        NumberCellType24.DecimalPlaces = 0
        NumberCellType24.MaximumValue = 10000000.0R
        NumberCellType24.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(31).CellType = NumberCellType24
        Me.sprDatewise_Sheet1.Columns.Get(31).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(31).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(31).Width = 67.0!
        DateTimeCellType11.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType11.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType11.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType11.DateDefault = New Date(2009, 3, 2, 10, 15, 49, 0)
        DateTimeCellType11.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType11.TimeDefault = New Date(2009, 3, 2, 10, 15, 49, 0)
        DateTimeCellType11.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprDatewise_Sheet1.Columns.Get(32).CellType = DateTimeCellType11
        Me.sprDatewise_Sheet1.Columns.Get(32).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(32).Visible = False
        DateTimeCellType12.Calendar = CType(resources.GetObject("DateTimeCellType9.Calendar"), System.Globalization.Calendar)
        DateTimeCellType12.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType12.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType12.DateDefault = New Date(2009, 3, 2, 10, 15, 49, 0)
        DateTimeCellType12.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType12.TimeDefault = New Date(2009, 3, 2, 10, 15, 49, 0)
        DateTimeCellType12.UserDefinedFormat = "hh:mm:ss tt"
        Me.sprDatewise_Sheet1.Columns.Get(33).CellType = DateTimeCellType12
        Me.sprDatewise_Sheet1.Columns.Get(33).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(33).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(34).CellType = CheckBoxCellType7
        Me.sprDatewise_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDatewise_Sheet1.Columns.Get(34).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(34).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(34).Width = 150.0!
        NumberCellType25.DecimalPlaces = 2
        NumberCellType25.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(35).CellType = NumberCellType25
        Me.sprDatewise_Sheet1.Columns.Get(35).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(35).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(35).Width = 110.0!
        NumberCellType26.DecimalPlaces = 0
        NumberCellType26.MaximumValue = 1000000000.0R
        NumberCellType26.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(36).CellType = NumberCellType26
        Me.sprDatewise_Sheet1.Columns.Get(36).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(36).Visible = False
        DateTimeCellType13.Calendar = CType(resources.GetObject("DateTimeCellType10.Calendar"), System.Globalization.Calendar)
        DateTimeCellType13.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType13.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType13.DateDefault = New Date(2009, 3, 6, 14, 14, 25, 0)
        DateTimeCellType13.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType13.TimeDefault = New Date(2009, 3, 6, 14, 14, 25, 0)
        DateTimeCellType13.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDatewise_Sheet1.Columns.Get(37).CellType = DateTimeCellType13
        Me.sprDatewise_Sheet1.Columns.Get(37).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(37).Visible = False
        NumberCellType27.DecimalPlaces = 0
        NumberCellType27.MaximumValue = 10000000.0R
        NumberCellType27.MinimumValue = 0.0R
        Me.sprDatewise_Sheet1.Columns.Get(38).CellType = NumberCellType27
        Me.sprDatewise_Sheet1.Columns.Get(38).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(38).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(39).CellType = TextCellType45
        Me.sprDatewise_Sheet1.Columns.Get(39).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(39).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(39).Width = 93.0!
        NumberCellType28.DecimalPlaces = 0
        NumberCellType28.MaximumValue = 10000000.0R
        NumberCellType28.MinimumValue = -10000000.0R
        Me.sprDatewise_Sheet1.Columns.Get(40).CellType = NumberCellType28
        Me.sprDatewise_Sheet1.Columns.Get(40).Label = "ShiftID"
        Me.sprDatewise_Sheet1.Columns.Get(40).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(40).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(41).Label = " "
        Me.sprDatewise_Sheet1.Columns.Get(41).Locked = True
        Me.sprDatewise_Sheet1.Columns.Get(41).Width = 81.0!
        NumberCellType29.DecimalPlaces = 0
        NumberCellType29.MaximumValue = 10000000.0R
        NumberCellType29.MinimumValue = -10000000.0R
        Me.sprDatewise_Sheet1.Columns.Get(42).CellType = NumberCellType29
        Me.sprDatewise_Sheet1.Columns.Get(42).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(42).Width = 90.0!
        NumberCellType30.DecimalPlaces = 0
        NumberCellType30.MaximumValue = 10000000.0R
        NumberCellType30.MinimumValue = -10000000.0R
        Me.sprDatewise_Sheet1.Columns.Get(43).CellType = NumberCellType30
        Me.sprDatewise_Sheet1.Columns.Get(43).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(44).Visible = False
        Me.sprDatewise_Sheet1.Columns.Get(44).Width = 65.0!
        Me.sprDatewise_Sheet1.PrintInfo.BestFitCols = True
        Me.sprDatewise_Sheet1.PrintInfo.Footer = ""
        Me.sprDatewise_Sheet1.PrintInfo.Header = ""
        Me.sprDatewise_Sheet1.PrintInfo.JobName = ""
        Me.sprDatewise_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprDatewise_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDatewise_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDatewise_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDatewise_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprDatewise_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprDatewise_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDatewise_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprCustomizeMonthlyRegister
        '
        Me.sprCustomizeMonthlyRegister.About = "3.0.2004.2005"
        Me.sprCustomizeMonthlyRegister.AccessibleDescription = "sprMonthly, Sheet1, Row 0, Column 0, "
        Me.sprCustomizeMonthlyRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomizeMonthlyRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomizeMonthlyRegister.EditModeReplace = True
        Me.sprCustomizeMonthlyRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomizeMonthlyRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprCustomizeMonthlyRegister.Location = New System.Drawing.Point(20, 23)
        Me.sprCustomizeMonthlyRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprCustomizeMonthlyRegister.Name = "sprCustomizeMonthlyRegister"
        Me.sprCustomizeMonthlyRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomizeMonthlyRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomizeMonthlyRegister_Sheet1})
        Me.sprCustomizeMonthlyRegister.Size = New System.Drawing.Size(293, 272)
        Me.sprCustomizeMonthlyRegister.TabIndex = 37
        TipAppearance15.BackColor = System.Drawing.SystemColors.Info
        TipAppearance15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomizeMonthlyRegister.TextTipAppearance = TipAppearance15
        Me.sprCustomizeMonthlyRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'sprCustomizeMonthlyRegister_Sheet1
        '
        Me.sprCustomizeMonthlyRegister_Sheet1.Reset()
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetName = "Sheet1"
        Me.sprCustomizeMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnCount = 2
        Me.sprCustomizeMonthlyRegister_Sheet1.RowCount = 9
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(0, 1).Value = "Branch"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(1, 0).Value = False
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(1, 1).Value = "Department"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(2, 1).Value = "Employee Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(3, 1).Value = "Employee Code"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(4, 1).Value = "IN Time"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(5, 1).Value = "OUT Time"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(6, 1).Value = "Duration"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(7, 1).Value = "Attendance Status"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(8, 1).Value = "Request Code"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Hide"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Column Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).CellType = CheckBoxCellType8
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).Label = "Hide"
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).Width = 40.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(1).Label = "Column Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(1).Width = 151.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.BestFitCols = True
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Footer = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Header = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.JobName = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprMonthlyRegister
        '
        Me.sprMonthlyRegister.About = "3.0.2004.2005"
        Me.sprMonthlyRegister.AccessibleDescription = "sprMonthlyRegister, Sheet1, Row 0, Column 0, "
        Me.sprMonthlyRegister.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMonthlyRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMonthlyRegister.ContextMenuStrip = Me.cmSpreadMenu
        Me.sprMonthlyRegister.Location = New System.Drawing.Point(0, 121)
        Me.sprMonthlyRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprMonthlyRegister.Name = "sprMonthlyRegister"
        Me.sprMonthlyRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMonthlyRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMonthlyRegister_Sheet1})
        Me.sprMonthlyRegister.Size = New System.Drawing.Size(1126, 702)
        Me.sprMonthlyRegister.TabIndex = 49
        TipAppearance16.BackColor = System.Drawing.SystemColors.Info
        TipAppearance16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMonthlyRegister.TextTipAppearance = TipAppearance16
        '
        'sprMonthlyRegister_Sheet1
        '
        Me.sprMonthlyRegister_Sheet1.Reset()
        Me.sprMonthlyRegister_Sheet1.SheetName = "Sheet1"
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMonthlyRegister_Sheet1.ColumnCount = 4
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.RowCount = 2
        Me.sprMonthlyRegister_Sheet1.RowCount = 28
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Branch"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Department"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee Code"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "  "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(1).Height = 68.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Label = "  "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(0).Width = 120.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Label = " "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(1).Width = 156.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Label = " "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(2).Width = 192.0!
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Label = " "
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprMonthlyRegister_Sheet1.Columns.Get(3).Width = 96.0!
        Me.sprMonthlyRegister_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMonthlyRegister_Sheet1.FrozenColumnCount = 4
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Footer = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Header = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.JobName = ""
        Me.sprMonthlyRegister_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprMonthlyRegister_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMonthlyRegister_Sheet1.Rows.Get(0).Height = 21.0!
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        Me.sprMonthlyRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprMonthlyRegister.SetViewportLeftColumn(0, 0, 4)
        Me.sprMonthlyRegister.SetActiveViewport(0, 0, -1)
        '
        'grpCustomize
        '
        Me.grpCustomize.Controls.Add(Me.butOk)
        Me.grpCustomize.Controls.Add(Me.butCancel)
        Me.grpCustomize.Controls.Add(Me.sprCustomizeMonthlyRegister)
        Me.grpCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomize.Location = New System.Drawing.Point(552, 343)
        Me.grpCustomize.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomize.Name = "grpCustomize"
        Me.grpCustomize.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomize.Size = New System.Drawing.Size(332, 335)
        Me.grpCustomize.TabIndex = 50
        Me.grpCustomize.TabStop = False
        Me.grpCustomize.Text = "Cstomize Monthly Register"
        Me.grpCustomize.Visible = False
        '
        'butOk
        '
        Me.butOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butOk.Location = New System.Drawing.Point(67, 299)
        Me.butOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(95, 28)
        Me.butOk.TabIndex = 38
        Me.butOk.Text = "&Ok"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCancel.Location = New System.Drawing.Point(169, 299)
        Me.butCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(95, 28)
        Me.butCancel.TabIndex = 39
        Me.butCancel.Text = "&Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblCompanyName.Location = New System.Drawing.Point(288, 5)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(832, 18)
        Me.lblCompanyName.TabIndex = 47
        Me.lblCompanyName.Text = "Example Software Company"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkRecalculatedAttendance
        '
        Me.chkRecalculatedAttendance.AutoSize = True
        Me.chkRecalculatedAttendance.BackColor = System.Drawing.Color.Transparent
        Me.chkRecalculatedAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecalculatedAttendance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecalculatedAttendance.Location = New System.Drawing.Point(1008, 23)
        Me.chkRecalculatedAttendance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRecalculatedAttendance.Name = "chkRecalculatedAttendance"
        Me.chkRecalculatedAttendance.Size = New System.Drawing.Size(198, 21)
        Me.chkRecalculatedAttendance.TabIndex = 92
        Me.chkRecalculatedAttendance.Text = "Recalculate Attendance"
        Me.chkRecalculatedAttendance.UseVisualStyleBackColor = False
        '
        'butShowResult
        '
        Me.butShowResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butShowResult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butShowResult.ForeColor = System.Drawing.Color.BlueViolet
        Me.butShowResult.Location = New System.Drawing.Point(1008, 49)
        Me.butShowResult.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butShowResult.Name = "butShowResult"
        Me.butShowResult.Size = New System.Drawing.Size(112, 31)
        Me.butShowResult.TabIndex = 90
        Me.butShowResult.Text = "&Load Register"
        Me.butShowResult.UseVisualStyleBackColor = True
        '
        'lblReadONly
        '
        Me.lblReadONly.AutoSize = True
        Me.lblReadONly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadONly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadONly.ForeColor = System.Drawing.Color.Red
        Me.lblReadONly.Location = New System.Drawing.Point(5, 5)
        Me.lblReadONly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReadONly.Name = "lblReadONly"
        Me.lblReadONly.Size = New System.Drawing.Size(84, 17)
        Me.lblReadONly.TabIndex = 83
        Me.lblReadONly.Text = "Read Only"
        Me.lblReadONly.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 18)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Branch"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(295, 62)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 18)
        Me.lblDate.TabIndex = 73
        Me.lblDate.Text = "Date"
        '
        'mskAttenDate
        '
        Me.mskAttenDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAttenDate.Location = New System.Drawing.Point(355, 59)
        Me.mskAttenDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskAttenDate.Mask = "00/00/0000"
        Me.mskAttenDate.Name = "mskAttenDate"
        Me.mskAttenDate.Size = New System.Drawing.Size(114, 22)
        Me.mskAttenDate.TabIndex = 75
        Me.mskAttenDate.Text = "01032009"
        Me.mskAttenDate.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 18)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Department"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(117, 2)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(171, 24)
        Me.cboBranch.TabIndex = 76
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(117, 30)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(171, 24)
        Me.cboDepartment.TabIndex = 78
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 18)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Register Type"
        '
        'cboAttendanceTYPE
        '
        Me.cboAttendanceTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAttendanceTYPE.FormattingEnabled = True
        Me.cboAttendanceTYPE.Items.AddRange(New Object() {"Daily", "Monthly"})
        Me.cboAttendanceTYPE.Location = New System.Drawing.Point(117, 58)
        Me.cboAttendanceTYPE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAttendanceTYPE.Name = "cboAttendanceTYPE"
        Me.cboAttendanceTYPE.Size = New System.Drawing.Size(171, 24)
        Me.cboAttendanceTYPE.TabIndex = 59
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(472, 62)
        Me.lblFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(44, 18)
        Me.lblFrom.TabIndex = 82
        Me.lblFrom.Text = "From"
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(521, 58)
        Me.mskDateFrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(113, 23)
        Me.mskDateFrom.TabIndex = 88
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(637, 62)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 18)
        Me.lblTo.TabIndex = 84
        Me.lblTo.Text = "To"
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.Location = New System.Drawing.Point(291, 62)
        Me.lblMonth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(50, 18)
        Me.lblMonth.TabIndex = 81
        Me.lblMonth.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboMonth.Location = New System.Drawing.Point(355, 58)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(112, 24)
        Me.cboMonth.TabIndex = 80
        '
        'mskDateTo
        '
        Me.mskDateTo.BackColor = System.Drawing.Color.White
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(669, 58)
        Me.mskDateTo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(113, 23)
        Me.mskDateTo.TabIndex = 89
        '
        'butCustomize
        '
        Me.butCustomize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butCustomize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCustomize.ForeColor = System.Drawing.Color.BlueViolet
        Me.butCustomize.Location = New System.Drawing.Point(1121, 49)
        Me.butCustomize.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butCustomize.Name = "butCustomize"
        Me.butCustomize.Size = New System.Drawing.Size(112, 31)
        Me.butCustomize.TabIndex = 91
        Me.butCustomize.Text = "C&ustomize"
        Me.butCustomize.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(1235, 49)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 31)
        Me.Button1.TabIndex = 96
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSaveRegister
        '
        Me.btnSaveRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveRegister.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveRegister.Location = New System.Drawing.Point(1008, 49)
        Me.btnSaveRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSaveRegister.Name = "btnSaveRegister"
        Me.btnSaveRegister.Size = New System.Drawing.Size(112, 31)
        Me.btnSaveRegister.TabIndex = 97
        Me.btnSaveRegister.Text = "&Save Register"
        Me.btnSaveRegister.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(579, -1)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(221, 26)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Attendance Register"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.grpProgrBar)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblReadONly)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1351, 119)
        Me.Panel1.TabIndex = 38
        '
        'grpProgrBar
        '
        Me.grpProgrBar.BackColor = System.Drawing.Color.Transparent
        Me.grpProgrBar.Controls.Add(Me.Label1)
        Me.grpProgrBar.Controls.Add(Me.progrbar)
        Me.grpProgrBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpProgrBar.Location = New System.Drawing.Point(288, 47)
        Me.grpProgrBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpProgrBar.Name = "grpProgrBar"
        Me.grpProgrBar.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpProgrBar.Size = New System.Drawing.Size(240, 39)
        Me.grpProgrBar.TabIndex = 145
        Me.grpProgrBar.TabStop = False
        Me.grpProgrBar.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Please Wait..."
        '
        'progrbar
        '
        Me.progrbar.ForeColor = System.Drawing.Color.Blue
        Me.progrbar.Location = New System.Drawing.Point(103, 10)
        Me.progrbar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.progrbar.Name = "progrbar"
        Me.progrbar.Size = New System.Drawing.Size(133, 26)
        Me.progrbar.TabIndex = 131
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.grpProgBar)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.LblStatus)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.chkHorizontalFormat)
        Me.Panel2.Controls.Add(Me.lblCompanyName)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.chkRecalculatedAttendance)
        Me.Panel2.Controls.Add(Me.butCustomize)
        Me.Panel2.Controls.Add(Me.cboDepartment)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cboAttendanceTYPE)
        Me.Panel2.Controls.Add(Me.mskDateTo)
        Me.Panel2.Controls.Add(Me.lblTo)
        Me.Panel2.Controls.Add(Me.mskDateFrom)
        Me.Panel2.Controls.Add(Me.cboMonth)
        Me.Panel2.Controls.Add(Me.lblFrom)
        Me.Panel2.Controls.Add(Me.mskAttenDate)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.lblMonth)
        Me.Panel2.Controls.Add(Me.butShowResult)
        Me.Panel2.Controls.Add(Me.btnSaveRegister)
        Me.Panel2.Location = New System.Drawing.Point(-1, 31)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1352, 87)
        Me.Panel2.TabIndex = 100
        '
        'grpProgBar
        '
        Me.grpProgBar.BackColor = System.Drawing.Color.Transparent
        Me.grpProgBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpProgBar.Controls.Add(Me.Label36)
        Me.grpProgBar.Controls.Add(Me.ProgressBarl)
        Me.grpProgBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpProgBar.Location = New System.Drawing.Point(288, 17)
        Me.grpProgBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpProgBar.Name = "grpProgBar"
        Me.grpProgBar.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpProgBar.Size = New System.Drawing.Size(240, 39)
        Me.grpProgBar.TabIndex = 143
        Me.grpProgBar.TabStop = False
        Me.grpProgBar.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 14)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(95, 17)
        Me.Label36.TabIndex = 132
        Me.Label36.Text = "Please Wait..."
        '
        'ProgressBarl
        '
        Me.ProgressBarl.ForeColor = System.Drawing.Color.Blue
        Me.ProgressBarl.Location = New System.Drawing.Point(103, 10)
        Me.ProgressBarl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBarl.Name = "ProgressBarl"
        Me.ProgressBarl.Size = New System.Drawing.Size(133, 26)
        Me.ProgressBarl.TabIndex = 131
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(924, 49)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(81, 31)
        Me.btnDelete.TabIndex = 144
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.BackColor = System.Drawing.Color.Transparent
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.Color.Red
        Me.LblStatus.Location = New System.Drawing.Point(625, 33)
        Me.LblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(54, 17)
        Me.LblStatus.TabIndex = 100
        Me.LblStatus.Text = "Status"
        Me.LblStatus.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(832, 49)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 31)
        Me.btnSave.TabIndex = 99
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Visible = False
        '
        'chkHorizontalFormat
        '
        Me.chkHorizontalFormat.AutoSize = True
        Me.chkHorizontalFormat.BackColor = System.Drawing.Color.Transparent
        Me.chkHorizontalFormat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkHorizontalFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHorizontalFormat.Location = New System.Drawing.Point(1008, -1)
        Me.chkHorizontalFormat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkHorizontalFormat.Name = "chkHorizontalFormat"
        Me.chkHorizontalFormat.Size = New System.Drawing.Size(284, 21)
        Me.chkHorizontalFormat.TabIndex = 98
        Me.chkHorizontalFormat.Text = "Use Horizontal Format for Register."
        Me.chkHorizontalFormat.UseVisualStyleBackColor = False
        '
        'grpCustomizeDailyReg
        '
        Me.grpCustomizeDailyReg.Controls.Add(Me.Button2)
        Me.grpCustomizeDailyReg.Controls.Add(Me.FpSpread4)
        Me.grpCustomizeDailyReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomizeDailyReg.Location = New System.Drawing.Point(773, 142)
        Me.grpCustomizeDailyReg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomizeDailyReg.Name = "grpCustomizeDailyReg"
        Me.grpCustomizeDailyReg.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomizeDailyReg.Size = New System.Drawing.Size(427, 570)
        Me.grpCustomizeDailyReg.TabIndex = 51
        Me.grpCustomizeDailyReg.TabStop = False
        Me.grpCustomizeDailyReg.Text = "Customize Daily Attendance Register"
        Me.grpCustomizeDailyReg.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(167, 523)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 28)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "&Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FpSpread4
        '
        Me.FpSpread4.About = "3.0.2004.2005"
        Me.FpSpread4.AccessibleDescription = "FpSpread4, Sheet1, Row 0, Column 0, "
        Me.FpSpread4.BackColor = System.Drawing.Color.Transparent
        Me.FpSpread4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread4.EditModeReplace = True
        Me.FpSpread4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread4.Location = New System.Drawing.Point(20, 23)
        Me.FpSpread4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FpSpread4.Name = "FpSpread4"
        Me.FpSpread4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread4.Size = New System.Drawing.Size(385, 470)
        Me.FpSpread4.TabIndex = 37
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FpSpread4.TextTipAppearance = TipAppearance17
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 2
        Me.SheetView1.RowCount = 9
        Me.SheetView1.Cells.Get(0, 1).Value = "Branch"
        Me.SheetView1.Cells.Get(1, 0).Value = False
        Me.SheetView1.Cells.Get(1, 1).Value = "Department"
        Me.SheetView1.Cells.Get(2, 1).Value = "Employee Name"
        Me.SheetView1.Cells.Get(3, 1).Value = "Employee Code"
        Me.SheetView1.Cells.Get(4, 1).Value = "IN Time"
        Me.SheetView1.Cells.Get(5, 1).Value = "OUT Time"
        Me.SheetView1.Cells.Get(6, 1).Value = "Duration"
        Me.SheetView1.Cells.Get(7, 1).Value = "Attendance Status"
        Me.SheetView1.Cells.Get(8, 1).Value = "Request Code"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).Value = "Hide"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 1).Value = "Column Name"
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.SheetView1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.SheetView1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.SheetView1.Columns.Get(0).CellType = CheckBoxCellType9
        Me.SheetView1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(0).Label = "Hide"
        Me.SheetView1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(0).Width = 40.0!
        Me.SheetView1.Columns.Get(1).Label = "Column Name"
        Me.SheetView1.Columns.Get(1).Width = 205.0!
        Me.SheetView1.PrintInfo.BestFitCols = True
        Me.SheetView1.PrintInfo.Footer = ""
        Me.SheetView1.PrintInfo.Header = ""
        Me.SheetView1.PrintInfo.JobName = ""
        Me.SheetView1.PrintInfo.Printer = ""
        CType(Me.SheetView1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.SheetView1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.SheetView1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.SheetView1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprHorizontal
        '
        Me.sprHorizontal.About = "3.0.2004.2005"
        Me.sprHorizontal.AccessibleDescription = "sprHorizontal, Sheet1, Row 0, Column 0, "
        Me.sprHorizontal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprHorizontal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprHorizontal.ContextMenuStrip = Me.cmSpreadMenu
        Me.sprHorizontal.EditModeReplace = True
        Me.sprHorizontal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontal.Location = New System.Drawing.Point(0, 121)
        Me.sprHorizontal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprHorizontal.Name = "sprHorizontal"
        Me.sprHorizontal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprHorizontal.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHorizontal_Sheet1})
        Me.sprHorizontal.Size = New System.Drawing.Size(1014, 701)
        Me.sprHorizontal.TabIndex = 52
        TipAppearance18.BackColor = System.Drawing.SystemColors.Info
        TipAppearance18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprHorizontal.TextTipAppearance = TipAppearance18
        '
        'sprHorizontal_Sheet1
        '
        Me.sprHorizontal_Sheet1.Reset()
        Me.sprHorizontal_Sheet1.SheetName = "Sheet1"
        Me.sprHorizontal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHorizontal_Sheet1.ColumnCount = 3
        Me.sprHorizontal_Sheet1.RowCount = 28
        Me.sprHorizontal_Sheet1.Cells.Get(0, 2).Value = "In time"
        Me.sprHorizontal_Sheet1.Cells.Get(1, 2).Value = "Out Time"
        Me.sprHorizontal_Sheet1.Cells.Get(2, 2).Value = "Duration (Hrs.)"
        Me.sprHorizontal_Sheet1.Cells.Get(3, 2).Value = "Extra Workinh Hr(s)."
        Me.sprHorizontal_Sheet1.Cells.Get(4, 2).Value = "Status"
        Me.sprHorizontal_Sheet1.Cells.Get(5, 2).Value = "Request (if any)"
        Me.sprHorizontal_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp. Code"
        Me.sprHorizontal_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Emp. Name"
        Me.sprHorizontal_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Details"
        Me.sprHorizontal_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontal_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontal_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontal_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHorizontal_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprHorizontal_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprHorizontal_Sheet1.Columns.Get(0).Label = "Emp. Code"
        Me.sprHorizontal_Sheet1.Columns.Get(0).Locked = True
        Me.sprHorizontal_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprHorizontal_Sheet1.Columns.Get(0).Width = 117.0!
        Me.sprHorizontal_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprHorizontal_Sheet1.Columns.Get(1).Label = "Emp. Name"
        Me.sprHorizontal_Sheet1.Columns.Get(1).Locked = True
        Me.sprHorizontal_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.sprHorizontal_Sheet1.Columns.Get(1).Width = 188.0!
        Me.sprHorizontal_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprHorizontal_Sheet1.Columns.Get(2).Label = "Details"
        Me.sprHorizontal_Sheet1.Columns.Get(2).Locked = True
        Me.sprHorizontal_Sheet1.Columns.Get(2).Width = 103.0!
        Me.sprHorizontal_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontal_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHorizontal_Sheet1.FrozenColumnCount = 3
        Me.sprHorizontal_Sheet1.PrintInfo.Footer = ""
        Me.sprHorizontal_Sheet1.PrintInfo.Header = ""
        Me.sprHorizontal_Sheet1.PrintInfo.JobName = ""
        Me.sprHorizontal_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprHorizontal_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprHorizontal_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontal_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontal_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontal_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprHorizontal_Sheet1.Rows.Get(0).Height = 21.0!
        Me.sprHorizontal_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontal_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontal_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontal_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprHorizontal_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprHorizontal.SetViewportLeftColumn(0, 0, 3)
        Me.sprHorizontal.SetActiveViewport(0, 0, -1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCloseHorizontal)
        Me.GroupBox1.Controls.Add(Me.btnHorizontalOK)
        Me.GroupBox1.Controls.Add(Me.sprHorizontalCustomize)
        Me.GroupBox1.Location = New System.Drawing.Point(516, 305)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(475, 240)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'btnCloseHorizontal
        '
        Me.btnCloseHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseHorizontal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseHorizontal.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseHorizontal.Location = New System.Drawing.Point(241, 199)
        Me.btnCloseHorizontal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCloseHorizontal.Name = "btnCloseHorizontal"
        Me.btnCloseHorizontal.Size = New System.Drawing.Size(71, 31)
        Me.btnCloseHorizontal.TabIndex = 93
        Me.btnCloseHorizontal.Text = "&Close"
        Me.btnCloseHorizontal.UseVisualStyleBackColor = True
        '
        'btnHorizontalOK
        '
        Me.btnHorizontalOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHorizontalOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHorizontalOK.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnHorizontalOK.Location = New System.Drawing.Point(163, 199)
        Me.btnHorizontalOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnHorizontalOK.Name = "btnHorizontalOK"
        Me.btnHorizontalOK.Size = New System.Drawing.Size(71, 31)
        Me.btnHorizontalOK.TabIndex = 92
        Me.btnHorizontalOK.Text = "&OK"
        Me.btnHorizontalOK.UseVisualStyleBackColor = True
        '
        'sprHorizontalCustomize
        '
        Me.sprHorizontalCustomize.About = "3.0.2004.2005"
        Me.sprHorizontalCustomize.AccessibleDescription = "sprHorizontalCustomize, Sheet1, Row 0, Column 0, "
        Me.sprHorizontalCustomize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprHorizontalCustomize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprHorizontalCustomize.ContextMenuStrip = Me.cmSpreadMenu
        Me.sprHorizontalCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprHorizontalCustomize.Location = New System.Drawing.Point(7, 11)
        Me.sprHorizontalCustomize.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprHorizontalCustomize.Name = "sprHorizontalCustomize"
        Me.sprHorizontalCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprHorizontalCustomize.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHorizontalCustomize_Sheet1})
        Me.sprHorizontalCustomize.Size = New System.Drawing.Size(461, 180)
        Me.sprHorizontalCustomize.TabIndex = 53
        TipAppearance19.BackColor = System.Drawing.SystemColors.Info
        TipAppearance19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprHorizontalCustomize.TextTipAppearance = TipAppearance19
        Me.sprHorizontalCustomize.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'sprHorizontalCustomize_Sheet1
        '
        Me.sprHorizontalCustomize_Sheet1.Reset()
        Me.sprHorizontalCustomize_Sheet1.SheetName = "Sheet1"
        Me.sprHorizontalCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHorizontalCustomize_Sheet1.ColumnCount = 2
        Me.sprHorizontalCustomize_Sheet1.RowCount = 6
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(0, 1).Locked = False
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(0, 1).Value = "IN Time"
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(1, 1).Value = "OUT Time"
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(2, 1).Value = "Duration"
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(3, 1).Value = "Extra Working Hr(s)"
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(4, 1).Value = "Att. Status"
        Me.sprHorizontalCustomize_Sheet1.Cells.Get(5, 1).Value = "Request Status"
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Hide"
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Row"
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHorizontalCustomize_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(0).CellType = CheckBoxCellType10
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(0).Label = "Hide"
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(1).Label = "Row"
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(1).Locked = True
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHorizontalCustomize_Sheet1.Columns.Get(1).Width = 248.0!
        Me.sprHorizontalCustomize_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHorizontalCustomize_Sheet1.FrozenColumnCount = 3
        Me.sprHorizontalCustomize_Sheet1.PrintInfo.Footer = ""
        Me.sprHorizontalCustomize_Sheet1.PrintInfo.Header = ""
        Me.sprHorizontalCustomize_Sheet1.PrintInfo.JobName = ""
        Me.sprHorizontalCustomize_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprHorizontalCustomize_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprHorizontalCustomize_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontalCustomize_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontalCustomize_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprHorizontalCustomize_Sheet1.Rows.Get(0).Height = 21.0!
        Me.sprHorizontalCustomize_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHorizontalCustomize_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHorizontalCustomize_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHorizontalCustomize_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprHorizontalCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprHorizontalCustomize.SetViewportLeftColumn(0, 0, 3)
        Me.sprHorizontalCustomize.SetActiveViewport(0, 0, -1)
        '
        'frmAttendanceRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1355, 890)
        Me.Controls.Add(Me.sprHorizontal)
        Me.Controls.Add(Me.sprMonthlyRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.sprDatewise)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpCustomizeDailyReg)
        Me.Controls.Add(Me.grpCustomize)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmAttendanceRegister"
        Me.Text = "Attendance Register"
        CType(Me.sprDatewise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmSpreadMenu.ResumeLayout(False)
        CType(Me.sprDatewise_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomizeMonthlyRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomizeMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMonthlyRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCustomize.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpProgrBar.ResumeLayout(False)
        Me.grpProgrBar.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpProgBar.ResumeLayout(False)
        Me.grpProgBar.PerformLayout()
        Me.grpCustomizeDailyReg.ResumeLayout(False)
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHorizontal_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.sprHorizontalCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHorizontalCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
