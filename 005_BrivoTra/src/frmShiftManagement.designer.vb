Partial Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer 
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShiftManagement))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.lblFY = New System.Windows.Forms.Label
        Me.lblBranch = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cboHoliDayPattern1 = New System.Windows.Forms.ComboBox
        Me.cboDepartmentLevel1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.sprHrBIfurcation = New FarPoint.Win.Spread.FpSpread
        Me.snxtShiftRule = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddShiftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteShiftRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintShiftRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprHrBIfurcation_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.chkHourlyBasisCalculation = New System.Windows.Forms.CheckBox
        Me.btnSaveRule = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.sprShiftRules = New FarPoint.Win.Spread.FpSpread
        Me.sprShiftRules_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblShiftStatus = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.sprShiftDetails = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifySHiftDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteShift = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewShiftDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprShiftDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        CType(Me.sprHrBIfurcation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.snxtShiftRule.SuspendLayout()
        CType(Me.sprHrBIfurcation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprShiftRules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprShiftRules_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.sprShiftDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprShiftDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.SystemColors.Window
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.Black
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(61, 4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(177, 23)
        Me.cboBranch.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboBranch, "Select Branch to define Shift Details & Rules")
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.ForeColor = System.Drawing.Color.Red
        Me.lblFY.Location = New System.Drawing.Point(12, 4)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(104, 15)
        Me.lblFY.TabIndex = 52
        Me.lblFY.Text = "F.Y. 2008-2009" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblFY.Visible = False
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.BackColor = System.Drawing.Color.Transparent
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.ForeColor = System.Drawing.Color.Black
        Me.lblBranch.Location = New System.Drawing.Point(3, 6)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(52, 15)
        Me.lblBranch.TabIndex = 3
        Me.lblBranch.Text = "Branch"
        Me.ToolTip1.SetToolTip(Me.lblBranch, "Branch List")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.cboHoliDayPattern1)
        Me.Panel2.Controls.Add(Me.cboDepartmentLevel1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.sprHrBIfurcation)
        Me.Panel2.Controls.Add(Me.chkHourlyBasisCalculation)
        Me.Panel2.Controls.Add(Me.btnSaveRule)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.sprShiftRules)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.sprShiftDetails)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(-1, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(951, 724)
        Me.Panel2.TabIndex = 54
        '
        'cboHoliDayPattern1
        '
        Me.cboHoliDayPattern1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHoliDayPattern1.FormattingEnabled = True
        Me.cboHoliDayPattern1.Location = New System.Drawing.Point(553, 285)
        Me.cboHoliDayPattern1.Name = "cboHoliDayPattern1"
        Me.cboHoliDayPattern1.Size = New System.Drawing.Size(183, 21)
        Me.cboHoliDayPattern1.TabIndex = 137
        '
        'cboDepartmentLevel1
        '
        Me.cboDepartmentLevel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartmentLevel1.FormattingEnabled = True
        Me.cboDepartmentLevel1.Location = New System.Drawing.Point(131, 286)
        Me.cboDepartmentLevel1.Name = "cboDepartmentLevel1"
        Me.cboDepartmentLevel1.Size = New System.Drawing.Size(324, 21)
        Me.cboDepartmentLevel1.TabIndex = 136
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 493)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(837, 33)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(665, 532)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(277, 76)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "Note : If Hourly basis calculation is used for any particular shift then the abov" & _
            "e rules eg. Late come / Early Go , time flexibility will not be considered at th" & _
            "e time of Attendance Calculation."
        '
        'sprHrBIfurcation
        '
        Me.sprHrBIfurcation.About = "3.0.2004.2005"
        Me.sprHrBIfurcation.AccessibleDescription = "sprHrBIfurcation, Sheet1, Row 0, Column 0, "
        Me.sprHrBIfurcation.BackColor = System.Drawing.SystemColors.Control
        Me.sprHrBIfurcation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprHrBIfurcation.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprHrBIfurcation.ContextMenuStrip = Me.snxtShiftRule
        Me.sprHrBIfurcation.EditModeReplace = True
        Me.sprHrBIfurcation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHrBIfurcation.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprHrBIfurcation.Location = New System.Drawing.Point(2, 532)
        Me.sprHrBIfurcation.Name = "sprHrBIfurcation"
        Me.sprHrBIfurcation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprHrBIfurcation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHrBIfurcation_Sheet1})
        Me.sprHrBIfurcation.Size = New System.Drawing.Size(658, 125)
        Me.sprHrBIfurcation.TabIndex = 132
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprHrBIfurcation.TextTipAppearance = TipAppearance1
        Me.sprHrBIfurcation.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.ToolTip1.SetToolTip(Me.sprHrBIfurcation, "Enter No. of days to be considered as a presenty for Corresponding HR(s).")
        '
        'snxtShiftRule
        '
        Me.snxtShiftRule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.snxtShiftRule.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddShiftToolStripMenuItem, Me.DeleteShiftRulesToolStripMenuItem, Me.PrintShiftRulesToolStripMenuItem})
        Me.snxtShiftRule.Name = "snxtShiftRule"
        Me.snxtShiftRule.Size = New System.Drawing.Size(173, 70)
        '
        'AddShiftToolStripMenuItem
        '
        Me.AddShiftToolStripMenuItem.Name = "AddShiftToolStripMenuItem"
        Me.AddShiftToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AddShiftToolStripMenuItem.Text = "&Add Shift"
        '
        'DeleteShiftRulesToolStripMenuItem
        '
        Me.DeleteShiftRulesToolStripMenuItem.Name = "DeleteShiftRulesToolStripMenuItem"
        Me.DeleteShiftRulesToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DeleteShiftRulesToolStripMenuItem.Text = "Delete Shift Rules"
        '
        'PrintShiftRulesToolStripMenuItem
        '
        Me.PrintShiftRulesToolStripMenuItem.Name = "PrintShiftRulesToolStripMenuItem"
        Me.PrintShiftRulesToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PrintShiftRulesToolStripMenuItem.Text = "Print Shift Rules"
        '
        'sprHrBIfurcation_Sheet1
        '
        Me.sprHrBIfurcation_Sheet1.Reset()
        Me.sprHrBIfurcation_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprHrBIfurcation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHrBIfurcation_Sheet1.ColumnCount = 13
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.RowCount = 2
        Me.sprHrBIfurcation_Sheet1.RowCount = 10
        Me.sprHrBIfurcation_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Shift"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 12
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of Present Days for following Working hr(s)."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "2"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "3"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "4"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "5"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "6"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "7"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "8"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "9"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "10"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "11"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "12"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Shift"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "1 Hr."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "2 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "3 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "4 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "5 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "6 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "7 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "8 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "9 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "10 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "11 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "12 Hrs."
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprHrBIfurcation_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
        Me.sprHrBIfurcation_Sheet1.Columns.Get(0).Label = "Shift"
        Me.sprHrBIfurcation_Sheet1.Columns.Get(0).Locked = True
        Me.sprHrBIfurcation_Sheet1.Columns.Get(0).Width = 57.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprHrBIfurcation_Sheet1.Columns.Get(1).Label = "1 Hr."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(1).Width = 43.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprHrBIfurcation_Sheet1.Columns.Get(2).Label = "2 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(2).Width = 43.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Editable = True
        ComboBoxCellType3.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(3).CellType = ComboBoxCellType3
        Me.sprHrBIfurcation_Sheet1.Columns.Get(3).Label = "3 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(3).Width = 43.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Editable = True
        ComboBoxCellType4.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(4).CellType = ComboBoxCellType4
        Me.sprHrBIfurcation_Sheet1.Columns.Get(4).Label = "4 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(4).Width = 43.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Editable = True
        ComboBoxCellType5.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(5).CellType = ComboBoxCellType5
        Me.sprHrBIfurcation_Sheet1.Columns.Get(5).Label = "5 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(5).Width = 43.0!
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Editable = True
        ComboBoxCellType6.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(6).CellType = ComboBoxCellType6
        Me.sprHrBIfurcation_Sheet1.Columns.Get(6).Label = "6 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(6).Width = 43.0!
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Editable = True
        ComboBoxCellType7.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(7).CellType = ComboBoxCellType7
        Me.sprHrBIfurcation_Sheet1.Columns.Get(7).Label = "7 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(7).Width = 43.0!
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Editable = True
        ComboBoxCellType8.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(8).CellType = ComboBoxCellType8
        Me.sprHrBIfurcation_Sheet1.Columns.Get(8).Label = "8 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(8).Width = 43.0!
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Editable = True
        ComboBoxCellType9.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(9).CellType = ComboBoxCellType9
        Me.sprHrBIfurcation_Sheet1.Columns.Get(9).Label = "9 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(9).Width = 43.0!
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Editable = True
        ComboBoxCellType10.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(10).CellType = ComboBoxCellType10
        Me.sprHrBIfurcation_Sheet1.Columns.Get(10).Label = "10 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(10).Width = 52.0!
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Editable = True
        ComboBoxCellType11.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(11).CellType = ComboBoxCellType11
        Me.sprHrBIfurcation_Sheet1.Columns.Get(11).Label = "11 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(11).Width = 59.0!
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.Editable = True
        ComboBoxCellType12.Items = New String() {"0", "0.25", "0.5", "0.75", "1"}
        Me.sprHrBIfurcation_Sheet1.Columns.Get(12).CellType = ComboBoxCellType12
        Me.sprHrBIfurcation_Sheet1.Columns.Get(12).Label = "12 Hrs."
        Me.sprHrBIfurcation_Sheet1.Columns.Get(12).Width = 58.0!
        Me.sprHrBIfurcation_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprHrBIfurcation_Sheet1.LockForeColor = System.Drawing.Color.Navy
        Me.sprHrBIfurcation_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprHrBIfurcation_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprHrBIfurcation_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprHrBIfurcation_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHrBIfurcation_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprHrBIfurcation_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprHrBIfurcation_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprHrBIfurcation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'chkHourlyBasisCalculation
        '
        Me.chkHourlyBasisCalculation.AutoSize = True
        Me.chkHourlyBasisCalculation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkHourlyBasisCalculation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHourlyBasisCalculation.Location = New System.Drawing.Point(405, 474)
        Me.chkHourlyBasisCalculation.Name = "chkHourlyBasisCalculation"
        Me.chkHourlyBasisCalculation.Size = New System.Drawing.Size(195, 17)
        Me.chkHourlyBasisCalculation.TabIndex = 131
        Me.chkHourlyBasisCalculation.Text = "Apply Hourly Basis Calculation"
        Me.chkHourlyBasisCalculation.UseVisualStyleBackColor = True
        '
        'btnSaveRule
        '
        Me.btnSaveRule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveRule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveRule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveRule.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveRule.Location = New System.Drawing.Point(867, 281)
        Me.btnSaveRule.Name = "btnSaveRule"
        Me.btnSaveRule.Size = New System.Drawing.Size(75, 25)
        Me.btnSaveRule.TabIndex = 130
        Me.btnSaveRule.Text = "Sa&ve"
        Me.ToolTip1.SetToolTip(Me.btnSaveRule, "Save Department & Levelwise Shift Management")
        Me.btnSaveRule.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(326, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(298, 15)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Department and Levelwise Shift Management" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sprShiftRules
        '
        Me.sprShiftRules.About = "3.0.2004.2005"
        Me.sprShiftRules.AccessibleDescription = "sprShiftRules, Sheet1, Row 0, Column 0, "
        Me.sprShiftRules.BackColor = System.Drawing.SystemColors.Control
        Me.sprShiftRules.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprShiftRules.ContextMenuStrip = Me.snxtShiftRule
        Me.sprShiftRules.EditModeReplace = True
        Me.sprShiftRules.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftRules.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprShiftRules.Location = New System.Drawing.Point(2, 310)
        Me.sprShiftRules.Name = "sprShiftRules"
        Me.sprShiftRules.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprShiftRules.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShiftRules_Sheet1})
        Me.sprShiftRules.Size = New System.Drawing.Size(941, 164)
        Me.sprShiftRules.TabIndex = 4
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprShiftRules.TextTipAppearance = TipAppearance2
        Me.sprShiftRules.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'sprShiftRules_Sheet1
        '
        Me.sprShiftRules_Sheet1.Reset()
        Me.sprShiftRules_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprShiftRules_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprShiftRules_Sheet1.ColumnCount = 13
        Me.sprShiftRules_Sheet1.ColumnHeader.RowCount = 2
        Me.sprShiftRules_Sheet1.RowCount = 50
        Me.sprShiftRules_Sheet1.Cells.Get(0, 0).Note = "Shift Code"
        Me.sprShiftRules_Sheet1.Cells.Get(0, 1).Value = False
        Me.sprShiftRules_Sheet1.Cells.Get(0, 2).Note = "Min. Full Day Working Hrs."
        Me.sprShiftRules_Sheet1.Cells.Get(0, 3).Note = "Min. Haf Day Working Hrs."
        Me.sprShiftRules_Sheet1.Cells.Get(0, 4).Note = "Mention Combine Grace Period"
        Me.sprShiftRules_Sheet1.Cells.Get(0, 5).Note = "Frace Period For Late Come"
        Me.sprShiftRules_Sheet1.Cells.Get(0, 6).Note = "Grace Period For Early Go."
        Me.sprShiftRules_Sheet1.Cells.Get(0, 7).Note = "How many Late Mark to be considered as Half Day Leave. Ex. if 2 late mark means 1 half" & _
            " day then write 2"
        Me.sprShiftRules_Sheet1.Cells.Get(0, 8).Note = "How many late mark to be considered as Full Day Leave. Ex if 3 late mark consist of 1 Fu" & _
            "ll Day leave then write 3"
        Me.sprShiftRules_Sheet1.Cells.Get(0, 9).Note = "No. of Hrs allowed to use for personal use in a month."
        Me.sprShiftRules_Sheet1.Cells.Get(0, 10).Note = "No. of Hrs allowed to use for personal use in a month."
        Me.sprShiftRules_Sheet1.Cells.Get(0, 11).Note = "How many time fixed No. of times Early Go / Late Come is allowed"
        Me.sprShiftRules_Sheet1.Cells.Get(4, 4).Value = " "
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Shift Code"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Flexible Timings"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Min. Working Hrs."
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Default Shift"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Combine Grace Period (In Min.)"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Grace Period For (In Min.)"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "No. of Late instances"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Allowable Time Relaxation during a month in hr(s)."
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 10).ColumnSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Late Come / Early Go Allowed"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Consider Extra working for Halfday and Full Day calculation"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Full Day"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Half Day"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Grace Period"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Late Come"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Early Go"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "For considering Half day leave"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "For considering Full day leave"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Total Hrs."
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "For No. of Hr(s)"
        Me.sprShiftRules_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "No. of Instances"
        Me.sprShiftRules_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftRules_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftRules_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprShiftRules_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprShiftRules_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprShiftRules_Sheet1.ColumnHeader.Rows.Get(1).Height = 31.0!
        TextCellType1.MaxLength = 100
        Me.sprShiftRules_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprShiftRules_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprShiftRules_Sheet1.Columns.Get(0).Locked = True
        Me.sprShiftRules_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(0).Width = 47.0!
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprShiftRules_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.sprShiftRules_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprShiftRules_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(2).Label = "Full Day"
        Me.sprShiftRules_Sheet1.Columns.Get(2).Width = 52.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprShiftRules_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(3).Label = "Half Day"
        Me.sprShiftRules_Sheet1.Columns.Get(3).Width = 43.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.FixedPoint = False
        NumberCellType3.MaximumValue = 10000000
        NumberCellType3.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprShiftRules_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(4).Label = "Grace Period"
        Me.sprShiftRules_Sheet1.Columns.Get(4).Width = 80.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.FixedPoint = False
        NumberCellType4.MaximumValue = 10000000
        NumberCellType4.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprShiftRules_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(5).Label = "Late Come"
        Me.sprShiftRules_Sheet1.Columns.Get(5).Width = 77.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.FixedPoint = False
        NumberCellType5.MaximumValue = 10000000
        NumberCellType5.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(6).CellType = NumberCellType5
        Me.sprShiftRules_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(6).Label = "Early Go"
        Me.sprShiftRules_Sheet1.Columns.Get(6).Width = 83.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.FixedPoint = False
        NumberCellType6.MaximumValue = 10000000
        NumberCellType6.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.sprShiftRules_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(7).Label = "For considering Half day leave"
        Me.sprShiftRules_Sheet1.Columns.Get(7).Width = 103.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.FixedPoint = False
        NumberCellType7.MaximumValue = 10000000
        NumberCellType7.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.sprShiftRules_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(8).Label = "For considering Full day leave"
        Me.sprShiftRules_Sheet1.Columns.Get(8).Width = 96.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(9).CellType = NumberCellType8
        Me.sprShiftRules_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(9).Label = "Total Hrs."
        Me.sprShiftRules_Sheet1.Columns.Get(9).Width = 110.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(10).CellType = NumberCellType9
        Me.sprShiftRules_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(10).Label = "For No. of Hr(s)"
        Me.sprShiftRules_Sheet1.Columns.Get(10).Width = 81.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.FixedPoint = False
        NumberCellType10.MaximumValue = 10000000
        NumberCellType10.MinimumValue = 0R
        Me.sprShiftRules_Sheet1.Columns.Get(11).CellType = NumberCellType10
        Me.sprShiftRules_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(11).Label = "No. of Instances"
        Me.sprShiftRules_Sheet1.Columns.Get(11).Width = 66.0!
        Me.sprShiftRules_Sheet1.Columns.Get(12).CellType = CheckBoxCellType2
        Me.sprShiftRules_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftRules_Sheet1.Columns.Get(12).Width = 117.0!
        Me.sprShiftRules_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprShiftRules_Sheet1.LockForeColor = System.Drawing.Color.Navy
        Me.sprShiftRules_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprShiftRules_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprShiftRules_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftRules_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftRules_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprShiftRules_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftRules_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprShiftRules_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(461, 287)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 15)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Holiday Pattern"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 15)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Department and Level"
        Me.ToolTip1.SetToolTip(Me.Label6, "Department and Level List")
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.lblShiftStatus)
        Me.Panel3.Controls.Add(Me.lblBranch)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.btnCopy)
        Me.Panel3.Controls.Add(Me.cboBranch)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Location = New System.Drawing.Point(2, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(941, 29)
        Me.Panel3.TabIndex = 129
        '
        'lblShiftStatus
        '
        Me.lblShiftStatus.AutoSize = True
        Me.lblShiftStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblShiftStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShiftStatus.ForeColor = System.Drawing.Color.Red
        Me.lblShiftStatus.Location = New System.Drawing.Point(548, 8)
        Me.lblShiftStatus.Name = "lblShiftStatus"
        Me.lblShiftStatus.Size = New System.Drawing.Size(109, 13)
        Me.lblShiftStatus.TabIndex = 128
        Me.lblShiftStatus.Text = "Shift and  Timings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblShiftStatus.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(409, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 15)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Shift and  Timings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnCopy
        '
        Me.btnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCopy.Location = New System.Drawing.Point(822, 2)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(116, 24)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "&Copy to all Branches"
        Me.ToolTip1.SetToolTip(Me.btnCopy, "Copies the Shift Details From Previously Saved Branch")
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(745, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 24)
        Me.btnSave.TabIndex = 63
        Me.btnSave.Text = "&Save Shift"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Saves the Shift  Details ")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'sprShiftDetails
        '
        Me.sprShiftDetails.About = "3.0.2004.2005"
        Me.sprShiftDetails.AccessibleDescription = "sprShiftDetails, Sheet1, Row 0, Column 0, "
        Me.sprShiftDetails.BackColor = System.Drawing.SystemColors.Control
        Me.sprShiftDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprShiftDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprShiftDetails.EditModeReplace = True
        Me.sprShiftDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprShiftDetails.Location = New System.Drawing.Point(3, 31)
        Me.sprShiftDetails.Name = "sprShiftDetails"
        Me.sprShiftDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprShiftDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShiftDetails_Sheet1})
        Me.sprShiftDetails.Size = New System.Drawing.Size(940, 223)
        Me.sprShiftDetails.TabIndex = 1
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprShiftDetails.TextTipAppearance = TipAppearance3
        Me.sprShiftDetails.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ModifySHiftDetailsToolStripMenuItem, Me.mnuDeleteShift, Me.PrintPreviewShiftDetailsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(261, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem1.Text = "Save Shift Details"
        '
        'ModifySHiftDetailsToolStripMenuItem
        '
        Me.ModifySHiftDetailsToolStripMenuItem.Image = CType(resources.GetObject("ModifySHiftDetailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModifySHiftDetailsToolStripMenuItem.Name = "ModifySHiftDetailsToolStripMenuItem"
        Me.ModifySHiftDetailsToolStripMenuItem.ShortcutKeyDisplayString = "Alt + M"
        Me.ModifySHiftDetailsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ModifySHiftDetailsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ModifySHiftDetailsToolStripMenuItem.Text = "&Modify Shift Details"
        '
        'mnuDeleteShift
        '
        Me.mnuDeleteShift.Image = CType(resources.GetObject("mnuDeleteShift.Image"), System.Drawing.Image)
        Me.mnuDeleteShift.Name = "mnuDeleteShift"
        Me.mnuDeleteShift.ShortcutKeyDisplayString = "Alt + D"
        Me.mnuDeleteShift.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDeleteShift.Size = New System.Drawing.Size(260, 22)
        Me.mnuDeleteShift.Text = "&Delete Shift Details"
        '
        'PrintPreviewShiftDetailsToolStripMenuItem
        '
        Me.PrintPreviewShiftDetailsToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewShiftDetailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewShiftDetailsToolStripMenuItem.Name = "PrintPreviewShiftDetailsToolStripMenuItem"
        Me.PrintPreviewShiftDetailsToolStripMenuItem.ShortcutKeyDisplayString = "Alt + P"
        Me.PrintPreviewShiftDetailsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintPreviewShiftDetailsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PrintPreviewShiftDetailsToolStripMenuItem.Text = "&Print / Preview Shift Details"
        '
        'sprShiftDetails_Sheet1
        '
        Me.sprShiftDetails_Sheet1.Reset()
        Me.sprShiftDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprShiftDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprShiftDetails_Sheet1.ColumnCount = 13
        Me.sprShiftDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprShiftDetails_Sheet1.RowCount = 49
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Shift Name"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Shift Code"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Week Day off 1"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Week Day off 2"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Regular Working Hrs."
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Out Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).ColumnSpan = 3
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Half Day Working Hrs."
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Half Day Working Hrs."
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).ColumnSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Lunch Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Color"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "ShiftID"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "In Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Out Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Half Day"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "In Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Out Time"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Lunch From"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Lunch To"
        Me.sprShiftDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprShiftDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprShiftDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.sprShiftDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 41.0!
        TextCellType2.MaxLength = 100
        Me.sprShiftDetails_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.sprShiftDetails_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprShiftDetails_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShiftDetails_Sheet1.Columns.Get(0).Width = 94.0!
        TextCellType3.MaxLength = 50
        Me.sprShiftDetails_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprShiftDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShiftDetails_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShiftDetails_Sheet1.Columns.Get(1).Width = 59.0!
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.Items = New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday", "Not Applicable"}
        Me.sprShiftDetails_Sheet1.Columns.Get(2).CellType = ComboBoxCellType13
        Me.sprShiftDetails_Sheet1.Columns.Get(2).Width = 83.0!
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Items = New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday", "Not Applicable"}
        Me.sprShiftDetails_Sheet1.Columns.Get(3).CellType = ComboBoxCellType14
        Me.sprShiftDetails_Sheet1.Columns.Get(3).Width = 83.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 2, 5, 19, 21, 57, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType1.TimeDefault = New Date(2009, 2, 5, 19, 21, 57, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.sprShiftDetails_Sheet1.Columns.Get(4).Label = "In Time"
        Me.sprShiftDetails_Sheet1.Columns.Get(4).Width = 75.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 2, 4, 15, 46, 58, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType2.TimeDefault = New Date(2009, 2, 4, 15, 46, 58, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(5).CellType = DateTimeCellType2
        Me.sprShiftDetails_Sheet1.Columns.Get(5).Label = "Out Time"
        Me.sprShiftDetails_Sheet1.Columns.Get(5).Width = 75.0!
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Items = New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday", "Not Applicable"}
        Me.sprShiftDetails_Sheet1.Columns.Get(6).CellType = ComboBoxCellType15
        Me.sprShiftDetails_Sheet1.Columns.Get(6).Label = "Half Day"
        Me.sprShiftDetails_Sheet1.Columns.Get(6).Width = 83.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType3.TimeDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(7).CellType = DateTimeCellType3
        Me.sprShiftDetails_Sheet1.Columns.Get(7).Label = "In Time"
        Me.sprShiftDetails_Sheet1.Columns.Get(7).Width = 75.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType4.TimeDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(8).CellType = DateTimeCellType4
        Me.sprShiftDetails_Sheet1.Columns.Get(8).Label = "Out Time"
        Me.sprShiftDetails_Sheet1.Columns.Get(8).Width = 75.0!
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType5.TimeDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(9).CellType = DateTimeCellType5
        Me.sprShiftDetails_Sheet1.Columns.Get(9).Label = "Lunch From"
        Me.sprShiftDetails_Sheet1.Columns.Get(9).Width = 75.0!
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType6.TimeDefault = New Date(2009, 2, 5, 15, 57, 0, 0)
        Me.sprShiftDetails_Sheet1.Columns.Get(10).CellType = DateTimeCellType6
        Me.sprShiftDetails_Sheet1.Columns.Get(10).Label = "Lunch To"
        Me.sprShiftDetails_Sheet1.Columns.Get(10).Width = 75.0!
        TextCellType4.MaxLength = 0
        Me.sprShiftDetails_Sheet1.Columns.Get(11).CellType = TextCellType4
        Me.sprShiftDetails_Sheet1.Columns.Get(11).Width = 42.0!
        Me.sprShiftDetails_Sheet1.Columns.Get(12).Visible = False
        Me.sprShiftDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftDetails_Sheet1.LockForeColor = System.Drawing.Color.Navy
        Me.sprShiftDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprShiftDetails_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprShiftDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprShiftDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprShiftDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprShiftDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprShiftDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(2, 481)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(941, 176)
        Me.Label1.TabIndex = 133
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.lblCompanyName)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(950, 29)
        Me.Panel1.TabIndex = 9
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDeductorName.Location = New System.Drawing.Point(5, 4)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(123, 15)
        Me.lblDeductorName.TabIndex = 128
        Me.lblDeductorName.Text = "Shift and  Timings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoEllipsis = True
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblCompanyName.Location = New System.Drawing.Point(-1, 5)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(951, 16)
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "Shift Management"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmShiftManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 733)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmShiftManagement"
        Me.Text = "Shift Management"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprHrBIfurcation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.snxtShiftRule.ResumeLayout(False)
        CType(Me.sprHrBIfurcation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprShiftRules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprShiftRules_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprShiftDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprShiftDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
