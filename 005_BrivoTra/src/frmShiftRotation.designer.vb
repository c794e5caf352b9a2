Partial Class frmShiftRotation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShiftRotation))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpFixedRotation = New System.Windows.Forms.GroupBox()
        Me.cboRotationPeriod = New System.Windows.Forms.ComboBox()
        Me.cboRotationPattern1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnModifyFixedRotation = New System.Windows.Forms.Button()
        Me.btnSaveFixedRotation = New System.Windows.Forms.Button()
        Me.sprShiftRotation = New FarPoint.Win.Spread.FpSpread()
        Me.cnxtAssignShift = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnyAddEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprShiftRotation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnAssignRotationPatternToGroup = New System.Windows.Forms.Button()
        Me.mskRotationEffectiveDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboRotationPatternStartShiftList = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboRotationPatternList = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboEmpList = New System.Windows.Forms.ComboBox()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboDesignation = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.btnAssignShift = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sprAssignShift = New FarPoint.Win.Spread.FpSpread()
        Me.sprAssignShift_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpDatewiseRotation = New System.Windows.Forms.GroupBox()
        Me.cboDatewiseRotationPattern1 = New System.Windows.Forms.ComboBox()
        Me.btnModifyDatewisePattern = New System.Windows.Forms.Button()
        Me.btnSavedateWiseShiftRotation = New System.Windows.Forms.Button()
        Me.sprDatewiseRotationDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprDatewiseRotationDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ShiftList = New FarPoint.Win.Spread.FpSpread()
        Me.ShiftList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ShiftRotationTolltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.grpFixedRotation.SuspendLayout()
        CType(Me.sprShiftRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtAssignShift.SuspendLayout()
        CType(Me.sprShiftRotation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssignShift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssignShift_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatewiseRotation.SuspendLayout()
        CType(Me.sprDatewiseRotationDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDatewiseRotationDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShiftList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShiftList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblCompanyName)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 29)
        Me.Panel1.TabIndex = 0
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblCompanyName.Location = New System.Drawing.Point(6, 5)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(94, 15)
        Me.lblCompanyName.TabIndex = 1
        Me.lblCompanyName.Text = "Shift Rotation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(430, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Shift Rotation"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(4, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Rotation Pattern"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Rotation Period"
        '
        'grpFixedRotation
        '
        Me.grpFixedRotation.BackColor = System.Drawing.Color.Transparent
        Me.grpFixedRotation.Controls.Add(Me.cboRotationPeriod)
        Me.grpFixedRotation.Controls.Add(Me.cboRotationPattern1)
        Me.grpFixedRotation.Controls.Add(Me.Label7)
        Me.grpFixedRotation.Controls.Add(Me.btnModifyFixedRotation)
        Me.grpFixedRotation.Controls.Add(Me.btnSaveFixedRotation)
        Me.grpFixedRotation.Controls.Add(Me.sprShiftRotation)
        Me.grpFixedRotation.Controls.Add(Me.Label2)
        Me.grpFixedRotation.Controls.Add(Me.Label3)
        Me.grpFixedRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFixedRotation.ForeColor = System.Drawing.Color.Blue
        Me.grpFixedRotation.Location = New System.Drawing.Point(11, 53)
        Me.grpFixedRotation.Name = "grpFixedRotation"
        Me.grpFixedRotation.Size = New System.Drawing.Size(463, 253)
        Me.grpFixedRotation.TabIndex = 7
        Me.grpFixedRotation.TabStop = False
        Me.grpFixedRotation.Text = "Fixed Rotation"
        '
        'cboRotationPeriod
        '
        Me.cboRotationPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotationPeriod.FormattingEnabled = True
        Me.cboRotationPeriod.Items.AddRange(New Object() {"Weekly", "Half Monthly", "Monthly", "Three Rotations per Month"})
        Me.cboRotationPeriod.Location = New System.Drawing.Point(105, 49)
        Me.cboRotationPeriod.Name = "cboRotationPeriod"
        Me.cboRotationPeriod.Size = New System.Drawing.Size(154, 23)
        Me.cboRotationPeriod.TabIndex = 44
        '
        'cboRotationPattern1
        '
        Me.cboRotationPattern1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotationPattern1.FormattingEnabled = True
        Me.cboRotationPattern1.Location = New System.Drawing.Point(105, 23)
        Me.cboRotationPattern1.Name = "cboRotationPattern1"
        Me.cboRotationPattern1.Size = New System.Drawing.Size(156, 23)
        Me.cboRotationPattern1.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(102, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(285, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Press Delete button to delete the selected Rotation Pattern"
        '
        'btnModifyFixedRotation
        '
        Me.btnModifyFixedRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnModifyFixedRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModifyFixedRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifyFixedRotation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnModifyFixedRotation.Location = New System.Drawing.Point(370, 49)
        Me.btnModifyFixedRotation.Name = "btnModifyFixedRotation"
        Me.btnModifyFixedRotation.Size = New System.Drawing.Size(85, 23)
        Me.btnModifyFixedRotation.TabIndex = 4
        Me.btnModifyFixedRotation.Text = "Modify Pattern"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnModifyFixedRotation, "Click here to modify Rotation Pattern Name")
        Me.btnModifyFixedRotation.UseVisualStyleBackColor = True
        '
        'btnSaveFixedRotation
        '
        Me.btnSaveFixedRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveFixedRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveFixedRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveFixedRotation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveFixedRotation.Location = New System.Drawing.Point(370, 24)
        Me.btnSaveFixedRotation.Name = "btnSaveFixedRotation"
        Me.btnSaveFixedRotation.Size = New System.Drawing.Size(85, 23)
        Me.btnSaveFixedRotation.TabIndex = 3
        Me.btnSaveFixedRotation.Text = "Save"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnSaveFixedRotation, "Click here to save the Rotation details.")
        Me.btnSaveFixedRotation.UseVisualStyleBackColor = True
        '
        'sprShiftRotation
        '
        Me.sprShiftRotation.About = "3.0.2004.2005"
        Me.sprShiftRotation.AccessibleDescription = "sprShiftRotation, Sheet1, Row 0, Column 0, "
        Me.sprShiftRotation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprShiftRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprShiftRotation.ContextMenuStrip = Me.cnxtAssignShift
        Me.sprShiftRotation.EditModeReplace = True
        Me.sprShiftRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftRotation.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprShiftRotation.Location = New System.Drawing.Point(5, 74)
        Me.sprShiftRotation.Name = "sprShiftRotation"
        Me.sprShiftRotation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprShiftRotation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShiftRotation_Sheet1})
        Me.sprShiftRotation.Size = New System.Drawing.Size(451, 162)
        Me.sprShiftRotation.TabIndex = 2
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprShiftRotation.TextTipAppearance = TipAppearance5
        Me.sprShiftRotation.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprShiftRotation.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'cnxtAssignShift
        '
        Me.cnxtAssignShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnxtAssignShift.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnyAddEmployees, Me.mnuDeleteRows, Me.mnuPrintSheet})
        Me.cnxtAssignShift.Name = "cnxtAssignShift"
        Me.cnxtAssignShift.Size = New System.Drawing.Size(228, 70)
        '
        'mnyAddEmployees
        '
        Me.mnyAddEmployees.Name = "mnyAddEmployees"
        Me.mnyAddEmployees.ShortcutKeyDisplayString = "Alt + A"
        Me.mnyAddEmployees.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnyAddEmployees.Size = New System.Drawing.Size(227, 22)
        Me.mnyAddEmployees.Text = "Add Row(s)"
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.ShortcutKeyDisplayString = "Alt + D"
        Me.mnuDeleteRows.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDeleteRows.Size = New System.Drawing.Size(227, 22)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.ShortcutKeyDisplayString = "Alt + P"
        Me.mnuPrintSheet.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrintSheet.Size = New System.Drawing.Size(227, 22)
        Me.mnuPrintSheet.Text = "Print / Preview Sheet"
        '
        'sprShiftRotation_Sheet1
        '
        Me.sprShiftRotation_Sheet1.Reset()
        Me.sprShiftRotation_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprShiftRotation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprShiftRotation_Sheet1.ColumnCount = 3
        Me.sprShiftRotation_Sheet1.ColumnHeader.RowCount = 2
        Me.sprShiftRotation_Sheet1.RowCount = 10
        Me.sprShiftRotation_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
        Me.sprShiftRotation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Rotation Details"
        Me.sprShiftRotation_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Branch"
        Me.sprShiftRotation_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Shift Name"
        Me.sprShiftRotation_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Code"
        Me.sprShiftRotation_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprShiftRotation_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprShiftRotation_Sheet1.Columns.Get(0).Label = "Branch"
        Me.sprShiftRotation_Sheet1.Columns.Get(0).Width = 168.0!
        Me.sprShiftRotation_Sheet1.Columns.Get(1).Label = "Shift Name"
        Me.sprShiftRotation_Sheet1.Columns.Get(1).Width = 187.0!
        Me.sprShiftRotation_Sheet1.Columns.Get(2).Label = "Code"
        Me.sprShiftRotation_Sheet1.Columns.Get(2).Locked = True
        Me.sprShiftRotation_Sheet1.Columns.Get(2).Width = 43.0!
        Me.sprShiftRotation_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprShiftRotation_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprShiftRotation_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprShiftRotation_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprShiftRotation_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprShiftRotation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnAssignRotationPatternToGroup
        '
        Me.btnAssignRotationPatternToGroup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAssignRotationPatternToGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssignRotationPatternToGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssignRotationPatternToGroup.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAssignRotationPatternToGroup.Location = New System.Drawing.Point(955, 158)
        Me.btnAssignRotationPatternToGroup.Name = "btnAssignRotationPatternToGroup"
        Me.btnAssignRotationPatternToGroup.Size = New System.Drawing.Size(48, 23)
        Me.btnAssignRotationPatternToGroup.TabIndex = 17
        Me.btnAssignRotationPatternToGroup.Text = "&Assign"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnAssignRotationPatternToGroup, "Click here to assign the selected Rotation Pattern to group of Employees.")
        Me.btnAssignRotationPatternToGroup.UseVisualStyleBackColor = True
        '
        'mskRotationEffectiveDate
        '
        Me.mskRotationEffectiveDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskRotationEffectiveDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskRotationEffectiveDate.Location = New System.Drawing.Point(876, 153)
        Me.mskRotationEffectiveDate.Mask = "00/00/0000"
        Me.mskRotationEffectiveDate.Name = "mskRotationEffectiveDate"
        Me.mskRotationEffectiveDate.Size = New System.Drawing.Size(66, 21)
        Me.mskRotationEffectiveDate.TabIndex = 16
        Me.ShiftRotationTolltip.SetToolTip(Me.mskRotationEffectiveDate, "Enter the Date from which rotation will start.")
        Me.mskRotationEffectiveDate.ValidatingType = GetType(Date)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(839, 155)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 15)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "w.e.f"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(709, 155)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 15)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Start Shift"
        '
        'cboRotationPatternStartShiftList
        '
        Me.cboRotationPatternStartShiftList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotationPatternStartShiftList.DropDownWidth = 200
        Me.cboRotationPatternStartShiftList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRotationPatternStartShiftList.FormattingEnabled = True
        Me.cboRotationPatternStartShiftList.Location = New System.Drawing.Point(771, 153)
        Me.cboRotationPatternStartShiftList.Name = "cboRotationPatternStartShiftList"
        Me.cboRotationPatternStartShiftList.Size = New System.Drawing.Size(62, 23)
        Me.cboRotationPatternStartShiftList.TabIndex = 15
        Me.ShiftRotationTolltip.SetToolTip(Me.cboRotationPatternStartShiftList, "Select Starting Shift of selected Rotation Pattern")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(494, 155)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 15)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Pattern Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboRotationPatternList
        '
        Me.cboRotationPatternList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotationPatternList.DropDownWidth = 250
        Me.cboRotationPatternList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRotationPatternList.FormattingEnabled = True
        Me.cboRotationPatternList.Location = New System.Drawing.Point(581, 153)
        Me.cboRotationPatternList.Name = "cboRotationPatternList"
        Me.cboRotationPatternList.Size = New System.Drawing.Size(120, 23)
        Me.cboRotationPatternList.TabIndex = 14
        Me.ShiftRotationTolltip.SetToolTip(Me.cboRotationPatternList, "Select Rotation Pattern Name")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(576, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(340, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Apply Rotation Pattern to all employees of selected criteria"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(761, 99)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 15)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Employee"
        '
        'cboEmpList
        '
        Me.cboEmpList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpList.DropDownWidth = 250
        Me.cboEmpList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpList.FormattingEnabled = True
        Me.cboEmpList.Location = New System.Drawing.Point(843, 97)
        Me.cboEmpList.Name = "cboEmpList"
        Me.cboEmpList.Size = New System.Drawing.Size(167, 23)
        Me.cboEmpList.TabIndex = 13
        Me.ShiftRotationTolltip.SetToolTip(Me.cboEmpList, "View Details Of All Employees or Selected Employee.")
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(843, 51)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(167, 23)
        Me.cboWorkingAT.TabIndex = 9
        Me.ShiftRotationTolltip.SetToolTip(Me.cboWorkingAT, "Sort Employees By where they are presently  working")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(761, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 15)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Working AT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboDesignation
        '
        Me.cboDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesignation.DropDownWidth = 250
        Me.cboDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDesignation.FormattingEnabled = True
        Me.cboDesignation.Location = New System.Drawing.Point(843, 74)
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.Size = New System.Drawing.Size(167, 23)
        Me.cboDesignation.TabIndex = 11
        Me.ShiftRotationTolltip.SetToolTip(Me.cboDesignation, "Sort Employees By Designation")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(761, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Designation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(494, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Class / Level"
        '
        'cboClass
        '
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(588, 98)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(167, 23)
        Me.cboClass.TabIndex = 12
        Me.ShiftRotationTolltip.SetToolTip(Me.cboClass, "Sort Employees By Class /Level / Category")
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(588, 75)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(167, 23)
        Me.cboDepartment.TabIndex = 10
        Me.ShiftRotationTolltip.SetToolTip(Me.cboDepartment, "Sort Employees by Department")
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"ALL"})
        Me.cboBranch.Location = New System.Drawing.Point(588, 52)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(167, 23)
        Me.cboBranch.TabIndex = 8
        Me.ShiftRotationTolltip.SetToolTip(Me.cboBranch, "Sort the Employees by Branch")
        '
        'btnAssignShift
        '
        Me.btnAssignShift.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAssignShift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssignShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssignShift.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAssignShift.Location = New System.Drawing.Point(934, 652)
        Me.btnAssignShift.Name = "btnAssignShift"
        Me.btnAssignShift.Size = New System.Drawing.Size(78, 31)
        Me.btnAssignShift.TabIndex = 12
        Me.btnAssignShift.Text = "&Save"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnAssignShift, "Click here to save Rotation Assignment to Employees" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnAssignShift.UseVisualStyleBackColor = True
        Me.btnAssignShift.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(494, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Deapartment"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(494, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Branch"
        '
        'sprAssignShift
        '
        Me.sprAssignShift.About = "3.0.2004.2005"
        Me.sprAssignShift.AccessibleDescription = "sprAssignShift, Sheet1, Row 0, Column 0, "
        Me.sprAssignShift.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAssignShift.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAssignShift.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprAssignShift.ContextMenuStrip = Me.cnxtAssignShift
        Me.sprAssignShift.EditModeReplace = True
        Me.sprAssignShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAssignShift.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAssignShift.Location = New System.Drawing.Point(490, 190)
        Me.sprAssignShift.Name = "sprAssignShift"
        Me.sprAssignShift.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssignShift.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssignShift_Sheet1})
        Me.sprAssignShift.Size = New System.Drawing.Size(524, 459)
        Me.sprAssignShift.TabIndex = 18
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssignShift.TextTipAppearance = TipAppearance6
        Me.sprAssignShift.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprAssignShift.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprAssignShift_Sheet1
        '
        Me.sprAssignShift_Sheet1.Reset()
        Me.sprAssignShift_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssignShift_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssignShift_Sheet1.ColumnCount = 7
        Me.sprAssignShift_Sheet1.RowCount = 70
        Me.sprAssignShift_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAssignShift_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp.Code"
        Me.sprAssignShift_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name"
        Me.sprAssignShift_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rotation w.e.f"
        Me.sprAssignShift_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Assign Rotation Pattern"
        Me.sprAssignShift_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Start Shift"
        Me.sprAssignShift_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAssignShift_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAssignShift_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssignShift_Sheet1.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.sprAssignShift_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAssignShift_Sheet1.Columns.Get(0).Label = "Emp.Code"
        Me.sprAssignShift_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssignShift_Sheet1.Columns.Get(0).Width = 67.0!
        Me.sprAssignShift_Sheet1.Columns.Get(1).Label = "Name"
        Me.sprAssignShift_Sheet1.Columns.Get(1).Width = 183.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 2, 14, 10, 15, 7, 0)
        DateTimeCellType1.TimeDefault = New Date(2009, 2, 14, 10, 15, 7, 0)
        Me.sprAssignShift_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprAssignShift_Sheet1.Columns.Get(2).Label = "Rotation w.e.f"
        Me.sprAssignShift_Sheet1.Columns.Get(2).Width = 116.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 2, 12, 15, 14, 36, 0)
        DateTimeCellType2.TimeDefault = New Date(2009, 2, 12, 15, 14, 36, 0)
        Me.sprAssignShift_Sheet1.Columns.Get(3).CellType = DateTimeCellType2
        Me.sprAssignShift_Sheet1.Columns.Get(3).Label = "Assign Rotation Pattern"
        Me.sprAssignShift_Sheet1.Columns.Get(3).Width = 117.0!
        Me.sprAssignShift_Sheet1.Columns.Get(4).Label = "Start Shift"
        Me.sprAssignShift_Sheet1.Columns.Get(4).Width = 54.0!
        Me.sprAssignShift_Sheet1.Columns.Get(5).Visible = False
        Me.sprAssignShift_Sheet1.Columns.Get(6).Visible = False
        Me.sprAssignShift_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssignShift_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAssignShift_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAssignShift_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssignShift_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAssignShift_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprAssignShift_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAssignShift_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprAssignShift_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(490, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(524, 63)
        Me.Label14.TabIndex = 33
        '
        'grpDatewiseRotation
        '
        Me.grpDatewiseRotation.BackColor = System.Drawing.Color.Transparent
        Me.grpDatewiseRotation.Controls.Add(Me.cboDatewiseRotationPattern1)
        Me.grpDatewiseRotation.Controls.Add(Me.btnModifyDatewisePattern)
        Me.grpDatewiseRotation.Controls.Add(Me.btnSavedateWiseShiftRotation)
        Me.grpDatewiseRotation.Controls.Add(Me.sprDatewiseRotationDetails)
        Me.grpDatewiseRotation.Controls.Add(Me.Label8)
        Me.grpDatewiseRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDatewiseRotation.ForeColor = System.Drawing.Color.Blue
        Me.grpDatewiseRotation.Location = New System.Drawing.Point(9, 307)
        Me.grpDatewiseRotation.Name = "grpDatewiseRotation"
        Me.grpDatewiseRotation.Size = New System.Drawing.Size(465, 249)
        Me.grpDatewiseRotation.TabIndex = 12
        Me.grpDatewiseRotation.TabStop = False
        Me.grpDatewiseRotation.Text = "Datewise Rotation"
        '
        'cboDatewiseRotationPattern1
        '
        Me.cboDatewiseRotationPattern1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDatewiseRotationPattern1.FormattingEnabled = True
        Me.cboDatewiseRotationPattern1.Location = New System.Drawing.Point(105, 25)
        Me.cboDatewiseRotationPattern1.Name = "cboDatewiseRotationPattern1"
        Me.cboDatewiseRotationPattern1.Size = New System.Drawing.Size(173, 23)
        Me.cboDatewiseRotationPattern1.TabIndex = 8
        '
        'btnModifyDatewisePattern
        '
        Me.btnModifyDatewisePattern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnModifyDatewisePattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModifyDatewisePattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifyDatewisePattern.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnModifyDatewisePattern.Location = New System.Drawing.Point(372, 25)
        Me.btnModifyDatewisePattern.Name = "btnModifyDatewisePattern"
        Me.btnModifyDatewisePattern.Size = New System.Drawing.Size(85, 23)
        Me.btnModifyDatewisePattern.TabIndex = 7
        Me.btnModifyDatewisePattern.Text = "Modify Pattern"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnModifyDatewisePattern, "Click here to modify Rotation Pattern Name")
        Me.btnModifyDatewisePattern.UseVisualStyleBackColor = True
        '
        'btnSavedateWiseShiftRotation
        '
        Me.btnSavedateWiseShiftRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSavedateWiseShiftRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavedateWiseShiftRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavedateWiseShiftRotation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSavedateWiseShiftRotation.Location = New System.Drawing.Point(284, 25)
        Me.btnSavedateWiseShiftRotation.Name = "btnSavedateWiseShiftRotation"
        Me.btnSavedateWiseShiftRotation.Size = New System.Drawing.Size(85, 23)
        Me.btnSavedateWiseShiftRotation.TabIndex = 6
        Me.btnSavedateWiseShiftRotation.Text = "Save"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnSavedateWiseShiftRotation, "Click here to save Datewise Rotation Details")
        Me.btnSavedateWiseShiftRotation.UseVisualStyleBackColor = True
        '
        'sprDatewiseRotationDetails
        '
        Me.sprDatewiseRotationDetails.About = "3.0.2004.2005"
        Me.sprDatewiseRotationDetails.AccessibleDescription = "sprDatewiseRotationDetails, Sheet1, Row 0, Column 0, "
        Me.sprDatewiseRotationDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDatewiseRotationDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDatewiseRotationDetails.ContextMenuStrip = Me.cnxtAssignShift
        Me.sprDatewiseRotationDetails.EditModeReplace = True
        Me.sprDatewiseRotationDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDatewiseRotationDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDatewiseRotationDetails.Location = New System.Drawing.Point(2, 51)
        Me.sprDatewiseRotationDetails.Name = "sprDatewiseRotationDetails"
        Me.sprDatewiseRotationDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDatewiseRotationDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDatewiseRotationDetails_Sheet1})
        Me.sprDatewiseRotationDetails.Size = New System.Drawing.Size(458, 167)
        Me.sprDatewiseRotationDetails.TabIndex = 5
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDatewiseRotationDetails.TextTipAppearance = TipAppearance7
        Me.sprDatewiseRotationDetails.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprDatewiseRotationDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprDatewiseRotationDetails_Sheet1
        '
        Me.sprDatewiseRotationDetails_Sheet1.Reset()
        Me.sprDatewiseRotationDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDatewiseRotationDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDatewiseRotationDetails_Sheet1.ColumnCount = 5
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprDatewiseRotationDetails_Sheet1.RowCount = 10
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 5
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Rotation Details"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Branch"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Shift Name"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Code"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "From Date"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "To Date"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDatewiseRotationDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 26.0!
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(0).Label = "Branch"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(0).Width = 110.0!
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(1).Label = "Shift Name"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(2).Label = "Code"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(2).Locked = True
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(2).Width = 55.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 2, 13, 15, 6, 59, 0)
        DateTimeCellType3.TimeDefault = New Date(2009, 2, 13, 15, 6, 59, 0)
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(3).Label = "From Date"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(3).Width = 75.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 4, 1, 18, 14, 31, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2009, 4, 1, 18, 14, 31, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(4).CellType = DateTimeCellType4
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(4).Label = "To Date"
        Me.sprDatewiseRotationDetails_Sheet1.Columns.Get(4).Width = 75.0!
        Me.sprDatewiseRotationDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDatewiseRotationDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDatewiseRotationDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDatewiseRotationDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDatewiseRotationDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDatewiseRotationDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(4, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Rotation Pattern"
        '
        'ShiftList
        '
        Me.ShiftList.About = "3.0.2004.2005"
        Me.ShiftList.AccessibleDescription = "ShiftList, Sheet1, Row 0, Column 0, "
        Me.ShiftList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShiftList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShiftList.EditModeReplace = True
        Me.ShiftList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShiftList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ShiftList.Location = New System.Drawing.Point(11, 562)
        Me.ShiftList.Name = "ShiftList"
        Me.ShiftList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShiftList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ShiftList_Sheet1})
        Me.ShiftList.Size = New System.Drawing.Size(451, 203)
        Me.ShiftList.TabIndex = 13
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ShiftList.TextTipAppearance = TipAppearance8
        Me.ShiftList.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ShiftList.Visible = False
        '
        'ShiftList_Sheet1
        '
        Me.ShiftList_Sheet1.Reset()
        Me.ShiftList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.ShiftList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.ShiftList_Sheet1.ColumnCount = 3
        Me.ShiftList_Sheet1.ColumnHeader.RowCount = 2
        Me.ShiftList_Sheet1.RowCount = 10
        Me.ShiftList_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
        Me.ShiftList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Rotation Details (This Spread is hidden)"
        Me.ShiftList_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Branch"
        Me.ShiftList_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Shift Name"
        Me.ShiftList_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Code"
        Me.ShiftList_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.ShiftList_Sheet1.Columns.Get(0).Label = "Branch"
        Me.ShiftList_Sheet1.Columns.Get(0).Width = 168.0!
        Me.ShiftList_Sheet1.Columns.Get(1).Label = "Shift Name"
        Me.ShiftList_Sheet1.Columns.Get(1).Width = 187.0!
        Me.ShiftList_Sheet1.Columns.Get(2).Label = "Code"
        Me.ShiftList_Sheet1.Columns.Get(2).Locked = True
        Me.ShiftList_Sheet1.Columns.Get(2).Width = 43.0!
        Me.ShiftList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.ShiftList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAll.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDeleteAll.Location = New System.Drawing.Point(947, 131)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(62, 23)
        Me.btnDeleteAll.TabIndex = 41
        Me.btnDeleteAll.Text = "&Delete All"
        Me.ShiftRotationTolltip.SetToolTip(Me.btnDeleteAll, "Click here to assign the selected Rotation Pattern to group of Employees.")
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(1, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(483, 680)
        Me.Label18.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(145, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Shift Rotation Master"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(487, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(529, 680)
        Me.Label20.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(682, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Assign Shift Rotation"
        '
        'frmShiftRotation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 723)
        Me.Controls.Add(Me.btnDeleteAll)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnAssignRotationPatternToGroup)
        Me.Controls.Add(Me.btnAssignShift)
        Me.Controls.Add(Me.sprAssignShift)
        Me.Controls.Add(Me.mskRotationEffectiveDate)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.grpDatewiseRotation)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.grpFixedRotation)
        Me.Controls.Add(Me.cboRotationPatternStartShiftList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cboRotationPatternList)
        Me.Controls.Add(Me.ShiftList)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cboEmpList)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboWorkingAT)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboBranch)
        Me.Controls.Add(Me.cboDesignation)
        Me.Controls.Add(Me.cboDepartment)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboClass)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label20)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmShiftRotation"
        Me.ShowInTaskbar = False
        Me.Text = "Shift Rotation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpFixedRotation.ResumeLayout(False)
        Me.grpFixedRotation.PerformLayout()
        CType(Me.sprShiftRotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtAssignShift.ResumeLayout(False)
        CType(Me.sprShiftRotation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssignShift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssignShift_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatewiseRotation.ResumeLayout(False)
        Me.grpDatewiseRotation.PerformLayout()
        CType(Me.sprDatewiseRotationDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDatewiseRotationDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShiftList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShiftList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
