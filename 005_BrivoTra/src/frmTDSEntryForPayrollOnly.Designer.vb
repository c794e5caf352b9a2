Partial Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.pnlMiddlepanel = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblTDSCaption = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.sprEmployeeTDSSheet = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEmployeeTDSSheet_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpTDSAdjustment = New System.Windows.Forms.GroupBox()
        Me.chkTDSContainingEC = New System.Windows.Forms.CheckBox()
        Me.lblEmployeeName = New System.Windows.Forms.Label()
        Me.txtTotalMonthlyTDS = New System.Windows.Forms.TextBox()
        Me.txtTotalEC = New System.Windows.Forms.TextBox()
        Me.txtTotalSc = New System.Windows.Forms.TextBox()
        Me.txtTotalTDS = New System.Windows.Forms.TextBox()
        Me.btnTDSAdjustmentCancel = New System.Windows.Forms.Button()
        Me.btnTDSAdjustmentOK = New System.Windows.Forms.Button()
        Me.sprTDSAdjustment = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSAdjustment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlMiddlepanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprEmployeeTDSSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprEmployeeTDSSheet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTDSAdjustment.SuspendLayout()
        CType(Me.sprTDSAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMiddlepanel
        '
        Me.pnlMiddlepanel.BackColor = System.Drawing.Color.Transparent
        Me.pnlMiddlepanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMiddlepanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMiddlepanel.Controls.Add(Me.Label7)
        Me.pnlMiddlepanel.Controls.Add(Me.Label6)
        Me.pnlMiddlepanel.Controls.Add(Me.cboWorkingAT)
        Me.pnlMiddlepanel.Controls.Add(Me.cboDepartment)
        Me.pnlMiddlepanel.Controls.Add(Me.Label5)
        Me.pnlMiddlepanel.Controls.Add(Me.Label2)
        Me.pnlMiddlepanel.Controls.Add(Me.lblReadOnly)
        Me.pnlMiddlepanel.Controls.Add(Me.Label4)
        Me.pnlMiddlepanel.Controls.Add(Me.Label3)
        Me.pnlMiddlepanel.Controls.Add(Me.cboClass)
        Me.pnlMiddlepanel.Controls.Add(Me.Label51)
        Me.pnlMiddlepanel.Controls.Add(Me.Label14)
        Me.pnlMiddlepanel.Controls.Add(Me.cboBranch)
        Me.pnlMiddlepanel.Controls.Add(Me.cboFinancialYear)
        Me.pnlMiddlepanel.Controls.Add(Me.Label25)
        Me.pnlMiddlepanel.Controls.Add(Me.lblTDSCaption)
        Me.pnlMiddlepanel.Location = New System.Drawing.Point(6, 32)
        Me.pnlMiddlepanel.Name = "pnlMiddlepanel"
        Me.pnlMiddlepanel.Size = New System.Drawing.Size(786, 29)
        Me.pnlMiddlepanel.TabIndex = 73
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(594, -1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 36)
        Me.Label7.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(599, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Working AT"
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(674, 5)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(111, 21)
        Me.cboWorkingAT.TabIndex = 123
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 200
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(355, 4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(107, 21)
        Me.cboDepartment.TabIndex = 121
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(280, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "Department"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Location = New System.Drawing.Point(463, -2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 43)
        Me.Label2.TabIndex = 119
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(873, 6)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(83, 15)
        Me.lblReadOnly.TabIndex = 118
        Me.lblReadOnly.Text = "(Read Only)"
        Me.lblReadOnly.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(463, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Class"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(130, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Branch"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(506, 5)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(86, 21)
        Me.cboClass.TabIndex = 75
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Black
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Location = New System.Drawing.Point(279, -1)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(1, 43)
        Me.Label51.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Location = New System.Drawing.Point(129, -2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 43)
        Me.Label14.TabIndex = 46
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 450
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(177, 3)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(100, 21)
        Me.cboBranch.TabIndex = 73
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(30, 3)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(97, 21)
        Me.cboFinancialYear.TabIndex = 69
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(3, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "F.Y."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTDSCaption
        '
        Me.lblTDSCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblTDSCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTDSCaption.Location = New System.Drawing.Point(505, 15)
        Me.lblTDSCaption.Name = "lblTDSCaption"
        Me.lblTDSCaption.Size = New System.Drawing.Size(344, 22)
        Me.lblTDSCaption.TabIndex = 50
        Me.lblTDSCaption.Text = "Salary TDS Details"
        Me.lblTDSCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTDSCaption.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 32)
        Me.Panel1.TabIndex = 72
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorName.Location = New System.Drawing.Point(5, 6)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(347, 21)
        Me.lblDeductorName.TabIndex = 0
        Me.lblDeductorName.Text = "Label1"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(404, 5)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(92, 16)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "TDS Details"
        '
        'sprEmployeeTDSSheet
        '
        Me.sprEmployeeTDSSheet.About = "3.0.2004.2005"
        Me.sprEmployeeTDSSheet.AccessibleDescription = "sprEmployeeTDSSheet, Sheet1, Row 0, Column 0, "
        Me.sprEmployeeTDSSheet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeTDSSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmployeeTDSSheet.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprEmployeeTDSSheet.EditModeReplace = True
        Me.sprEmployeeTDSSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeTDSSheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmployeeTDSSheet.Location = New System.Drawing.Point(6, 64)
        Me.sprEmployeeTDSSheet.Name = "sprEmployeeTDSSheet"
        Me.sprEmployeeTDSSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployeeTDSSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeTDSSheet_Sheet1})
        Me.sprEmployeeTDSSheet.Size = New System.Drawing.Size(867, 544)
        Me.sprEmployeeTDSSheet.TabIndex = 74
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeTDSSheet.TextTipAppearance = TipAppearance1
        Me.sprEmployeeTDSSheet.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteRows, Me.mnuPrintSheet, Me.mnuAddRows, Me.UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(430, 92)
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Size = New System.Drawing.Size(429, 22)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(429, 22)
        Me.mnuPrintSheet.Text = "Print / Preview Sheet"
        '
        'mnuAddRows
        '
        Me.mnuAddRows.Name = "mnuAddRows"
        Me.mnuAddRows.Size = New System.Drawing.Size(429, 22)
        Me.mnuAddRows.Text = "Add Row(s)"
        Me.mnuAddRows.Visible = False
        '
        'UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem
        '
        Me.UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem.Name = "UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem"
        Me.UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem.Text = "Update Tax as per the Pay Scale , Investment and Deductions Define"
        '
        'sprEmployeeTDSSheet_Sheet1
        '
        Me.sprEmployeeTDSSheet_Sheet1.Reset()
        Me.sprEmployeeTDSSheet_Sheet1.SheetName = "Sheet1"
        Me.sprEmployeeTDSSheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployeeTDSSheet_Sheet1.ColumnCount = 14
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.RowCount = 2
        Me.sprEmployeeTDSSheet_Sheet1.RowCount = 50
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Emp. Code"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Months"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Opt for Tax u/s 115BAC"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "TAX for the F.Y."
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "TDS Bifurcation / Adjustment"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Employee Id"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Employee Name"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Months"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Estimated Tax for the Year "
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "PAN"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "DOB"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "SEX"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "City"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "AssesseeNo"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "LeavingDate"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "Joining Date"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprEmployeeTDSSheet_Sheet1.ColumnHeader.Rows.Get(1).Height = 10.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(0).Label = "Employee Id"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(0).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(1).Width = 270.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(2).Locked = True
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(2).Width = 103.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 12.0R
        NumberCellType1.MinimumValue = 1.0R
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).Label = "Months"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(3).Width = 68.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).CellType = CheckBoxCellType1
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(4).Width = 74.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0.0R
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(5).CellType = NumberCellType2
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(5).Label = "Estimated Tax for the Year "
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(5).Width = 178.0!
        ButtonCellType1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(6).CellType = ButtonCellType1
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(6).Width = 122.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(7).Label = "PAN"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(7).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(8).Label = "DOB"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(8).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(9).Label = "SEX"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(9).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(10).Label = "City"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(10).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(11).Label = "AssesseeNo"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(11).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(11).Width = 93.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(12).Label = "LeavingDate"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(12).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(12).Width = 87.0!
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(13).Label = "Joining Date"
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(13).Visible = False
        Me.sprEmployeeTDSSheet_Sheet1.Columns.Get(13).Width = 89.0!
        Me.sprEmployeeTDSSheet_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprEmployeeTDSSheet_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeTDSSheet_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEmployeeTDSSheet_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEmployeeTDSSheet_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployeeTDSSheet_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprEmployeeTDSSheet_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeTDSSheet_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployeeTDSSheet_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeTDSSheet_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployeeTDSSheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpTDSAdjustment
        '
        Me.grpTDSAdjustment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpTDSAdjustment.Controls.Add(Me.chkTDSContainingEC)
        Me.grpTDSAdjustment.Controls.Add(Me.lblEmployeeName)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalMonthlyTDS)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalEC)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalSc)
        Me.grpTDSAdjustment.Controls.Add(Me.txtTotalTDS)
        Me.grpTDSAdjustment.Controls.Add(Me.btnTDSAdjustmentCancel)
        Me.grpTDSAdjustment.Controls.Add(Me.btnTDSAdjustmentOK)
        Me.grpTDSAdjustment.Controls.Add(Me.sprTDSAdjustment)
        Me.grpTDSAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTDSAdjustment.Location = New System.Drawing.Point(133, 109)
        Me.grpTDSAdjustment.Name = "grpTDSAdjustment"
        Me.grpTDSAdjustment.Size = New System.Drawing.Size(628, 464)
        Me.grpTDSAdjustment.TabIndex = 83
        Me.grpTDSAdjustment.TabStop = False
        Me.grpTDSAdjustment.Text = "TDS Bifurcations / Adjustment (if any)"
        '
        'chkTDSContainingEC
        '
        Me.chkTDSContainingEC.AutoSize = True
        Me.chkTDSContainingEC.BackColor = System.Drawing.Color.Transparent
        Me.chkTDSContainingEC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkTDSContainingEC.ForeColor = System.Drawing.Color.Black
        Me.chkTDSContainingEC.Location = New System.Drawing.Point(51, 408)
        Me.chkTDSContainingEC.Name = "chkTDSContainingEC"
        Me.chkTDSContainingEC.Size = New System.Drawing.Size(197, 17)
        Me.chkTDSContainingEC.TabIndex = 63
        Me.chkTDSContainingEC.Text = "SC and EC is included in TDS."
        Me.chkTDSContainingEC.UseVisualStyleBackColor = False
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.AutoSize = True
        Me.lblEmployeeName.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeName.ForeColor = System.Drawing.Color.Black
        Me.lblEmployeeName.Location = New System.Drawing.Point(48, 28)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(31, 15)
        Me.lblEmployeeName.TabIndex = 60
        Me.lblEmployeeName.Text = "F.Y."
        Me.lblEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalMonthlyTDS
        '
        Me.txtTotalMonthlyTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalMonthlyTDS.Enabled = False
        Me.txtTotalMonthlyTDS.Location = New System.Drawing.Point(473, 327)
        Me.txtTotalMonthlyTDS.Name = "txtTotalMonthlyTDS"
        Me.txtTotalMonthlyTDS.Size = New System.Drawing.Size(90, 20)
        Me.txtTotalMonthlyTDS.TabIndex = 59
        '
        'txtTotalEC
        '
        Me.txtTotalEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalEC.Enabled = False
        Me.txtTotalEC.Location = New System.Drawing.Point(383, 327)
        Me.txtTotalEC.Name = "txtTotalEC"
        Me.txtTotalEC.Size = New System.Drawing.Size(70, 20)
        Me.txtTotalEC.TabIndex = 58
        '
        'txtTotalSc
        '
        Me.txtTotalSc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSc.Enabled = False
        Me.txtTotalSc.Location = New System.Drawing.Point(288, 327)
        Me.txtTotalSc.Name = "txtTotalSc"
        Me.txtTotalSc.Size = New System.Drawing.Size(89, 20)
        Me.txtTotalSc.TabIndex = 57
        '
        'txtTotalTDS
        '
        Me.txtTotalTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTDS.Enabled = False
        Me.txtTotalTDS.Location = New System.Drawing.Point(181, 327)
        Me.txtTotalTDS.Name = "txtTotalTDS"
        Me.txtTotalTDS.Size = New System.Drawing.Size(101, 20)
        Me.txtTotalTDS.TabIndex = 56
        '
        'btnTDSAdjustmentCancel
        '
        Me.btnTDSAdjustmentCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTDSAdjustmentCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTDSAdjustmentCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDSAdjustmentCancel.ForeColor = System.Drawing.Color.DarkViolet
        Me.btnTDSAdjustmentCancel.Location = New System.Drawing.Point(502, 408)
        Me.btnTDSAdjustmentCancel.Name = "btnTDSAdjustmentCancel"
        Me.btnTDSAdjustmentCancel.Size = New System.Drawing.Size(71, 25)
        Me.btnTDSAdjustmentCancel.TabIndex = 55
        Me.btnTDSAdjustmentCancel.Text = "&Cancel"
        Me.btnTDSAdjustmentCancel.UseVisualStyleBackColor = True
        '
        'btnTDSAdjustmentOK
        '
        Me.btnTDSAdjustmentOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTDSAdjustmentOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTDSAdjustmentOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDSAdjustmentOK.ForeColor = System.Drawing.Color.DarkViolet
        Me.btnTDSAdjustmentOK.Location = New System.Drawing.Point(425, 408)
        Me.btnTDSAdjustmentOK.Name = "btnTDSAdjustmentOK"
        Me.btnTDSAdjustmentOK.Size = New System.Drawing.Size(71, 25)
        Me.btnTDSAdjustmentOK.TabIndex = 54
        Me.btnTDSAdjustmentOK.Text = "&OK"
        Me.btnTDSAdjustmentOK.UseVisualStyleBackColor = True
        '
        'sprTDSAdjustment
        '
        Me.sprTDSAdjustment.About = "3.0.2004.2005"
        Me.sprTDSAdjustment.AccessibleDescription = "sprTDSAdjustment, Sheet1, Row 0, Column 0, "
        Me.sprTDSAdjustment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTDSAdjustment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprTDSAdjustment.EditModeReplace = True
        Me.sprTDSAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTDSAdjustment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTDSAdjustment.Location = New System.Drawing.Point(49, 50)
        Me.sprTDSAdjustment.Name = "sprTDSAdjustment"
        Me.sprTDSAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTDSAdjustment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDSAdjustment_Sheet1})
        Me.sprTDSAdjustment.Size = New System.Drawing.Size(525, 263)
        Me.sprTDSAdjustment.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTDSAdjustment.TextTipAppearance = TipAppearance2
        Me.sprTDSAdjustment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprTDSAdjustment_Sheet1
        '
        Me.sprTDSAdjustment_Sheet1.Reset()
        Me.sprTDSAdjustment_Sheet1.SheetName = "Sheet1"
        Me.sprTDSAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTDSAdjustment_Sheet1.ColumnCount = 7
        Me.sprTDSAdjustment_Sheet1.RowCount = 12
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "TDS"
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Surcharge"
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "E.C."
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total TDS"
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Month ID."
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "TDSType Flag"
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.sprTDSAdjustment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Locked = True
        Me.sprTDSAdjustment_Sheet1.Columns.Get(0).Width = 82.0!
        Me.sprTDSAdjustment_Sheet1.Columns.Get(1).CellType = NumberCellType3
        Me.sprTDSAdjustment_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.Black
        Me.sprTDSAdjustment_Sheet1.Columns.Get(1).Label = "TDS"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(1).Width = 117.0!
        Me.sprTDSAdjustment_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.sprTDSAdjustment_Sheet1.Columns.Get(2).Label = "Surcharge"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(2).Width = 96.0!
        Me.sprTDSAdjustment_Sheet1.Columns.Get(3).CellType = NumberCellType5
        Me.sprTDSAdjustment_Sheet1.Columns.Get(3).Label = "E.C."
        Me.sprTDSAdjustment_Sheet1.Columns.Get(3).Width = 78.0!
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).CellType = NumberCellType6
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.Blue
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).Label = "Total TDS"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(4).Width = 114.0!
        Me.sprTDSAdjustment_Sheet1.Columns.Get(5).Label = "Month ID."
        Me.sprTDSAdjustment_Sheet1.Columns.Get(5).Visible = False
        Me.sprTDSAdjustment_Sheet1.Columns.Get(6).Label = "TDSType Flag"
        Me.sprTDSAdjustment_Sheet1.Columns.Get(6).Visible = False
        Me.sprTDSAdjustment_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprTDSAdjustment_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprTDSAdjustment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTDSAdjustment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.sprTDSAdjustment_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTDSAdjustment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.sprTDSAdjustment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTDSAdjustment_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprTDSAdjustment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.DarkViolet
        Me.btnClose.Location = New System.Drawing.Point(715, 614)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 25)
        Me.btnClose.TabIndex = 85
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.DarkViolet
        Me.btnSave.Location = New System.Drawing.Point(638, 614)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 25)
        Me.btnSave.TabIndex = 84
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Visible = False
        '
        'frmTDSEntryForPayrollOnly
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.pnlMiddlepanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpTDSAdjustment)
        Me.Controls.Add(Me.sprEmployeeTDSSheet)
        Me.Name = "frmTDSEntryForPayrollOnly"
        Me.Text = "Employee TDS Details"
        Me.pnlMiddlepanel.ResumeLayout(False)
        Me.pnlMiddlepanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprEmployeeTDSSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprEmployeeTDSSheet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTDSAdjustment.ResumeLayout(False)
        Me.grpTDSAdjustment.PerformLayout()
        CType(Me.sprTDSAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTDSAdjustment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
