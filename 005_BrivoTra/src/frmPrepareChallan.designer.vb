Partial Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrepareChallan))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.cnxtMnuChallan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrepareChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrepareChallanForAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdjustChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGenerateFVU = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint27A = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGenerateCertiicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteEmpRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllRowsOfSelectedQuarterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpdatePan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.sprChallanDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallanDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGenerate24Q = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.btnF11 = New System.Windows.Forms.Button()
        Me.btnF10 = New System.Windows.Forms.Button()
        Me.btnF9 = New System.Windows.Forms.Button()
        Me.btnChangeQuarter = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.butSaveTransaction = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkFillFromMonth = New System.Windows.Forms.CheckBox()
        Me.pnlChangePeriod = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtChangeQuarter = New System.Windows.Forms.MaskedTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlChangeMonth = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtChangeMonth = New System.Windows.Forms.MaskedTextBox()
        Me.pnlMiddlepanel = New System.Windows.Forms.Panel()
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox()
        Me.cboEmployeeList1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAckNo = New System.Windows.Forms.TextBox()
        Me.cboChallanStaus = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.grpAdjustChallan = New System.Windows.Forms.GroupBox()
        Me.cboAdjustChallanAmount1 = New System.Windows.Forms.ComboBox()
        Me.btnAdjustChallanCancel = New System.Windows.Forms.Button()
        Me.btnAdjustChallan = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtTotalTax = New System.Windows.Forms.TextBox()
        Me.txtTotalEC = New System.Windows.Forms.TextBox()
        Me.txtTotalSurcharge = New System.Windows.Forms.TextBox()
        Me.txtTotalTDS = New System.Windows.Forms.TextBox()
        Me.cnxtChallanMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnusaveChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteChalla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtPRNPrevious = New System.Windows.Forms.TextBox()
        Me.chkRegular = New System.Windows.Forms.CheckBox()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblReadOnly = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.sprEChallan = New FarPoint.Win.Spread.FpSpread()
        Me.sprEChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lnkDownLoadChallanFile = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotalChallan = New System.Windows.Forms.TextBox()
        Me.lblTANName = New System.Windows.Forms.Label()
        Me.cnxtMnuChallan.SuspendLayout()
        CType(Me.sprChallanDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallanDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlChangePeriod.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlChangeMonth.SuspendLayout()
        Me.pnlMiddlepanel.SuspendLayout()
        Me.grpAdjustChallan.SuspendLayout()
        Me.cnxtChallanMenu.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cnxtMnuChallan
        '
        Me.cnxtMnuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrepareChallan, Me.mnuPrepareChallanForAll, Me.mnuAdjustChallan, Me.ToolStripSeparator1, Me.mnuGenerateFVU, Me.mnuPrint27A, Me.mnuGenerateCertiicates, Me.ToolStripSeparator2, Me.mnuSearchEmployee, Me.mnuOpenCalculator, Me.mnuPrintTable, Me.mnuDeleteEmpRow, Me.DeleteAllRowsOfSelectedQuarterToolStripMenuItem, Me.ToolStripSeparator3, Me.mnuUpdatePan, Me.mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem})
        Me.cnxtMnuChallan.Name = "cnxtMnuChallan"
        Me.cnxtMnuChallan.Size = New System.Drawing.Size(319, 308)
        '
        'mnuPrepareChallan
        '
        Me.mnuPrepareChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrepareChallan.Image = CType(resources.GetObject("mnuPrepareChallan.Image"), System.Drawing.Image)
        Me.mnuPrepareChallan.Name = "mnuPrepareChallan"
        Me.mnuPrepareChallan.Size = New System.Drawing.Size(318, 22)
        Me.mnuPrepareChallan.Text = "Prepare Challan For Selected Employee (F8)"
        '
        'mnuPrepareChallanForAll
        '
        Me.mnuPrepareChallanForAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrepareChallanForAll.Name = "mnuPrepareChallanForAll"
        Me.mnuPrepareChallanForAll.Size = New System.Drawing.Size(318, 22)
        Me.mnuPrepareChallanForAll.Text = "Prepare Challan For All"
        '
        'mnuAdjustChallan
        '
        Me.mnuAdjustChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAdjustChallan.Name = "mnuAdjustChallan"
        Me.mnuAdjustChallan.Size = New System.Drawing.Size(318, 22)
        Me.mnuAdjustChallan.Text = "Adjust Challan"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(315, 6)
        '
        'mnuGenerateFVU
        '
        Me.mnuGenerateFVU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGenerateFVU.Image = CType(resources.GetObject("mnuGenerateFVU.Image"), System.Drawing.Image)
        Me.mnuGenerateFVU.Name = "mnuGenerateFVU"
        Me.mnuGenerateFVU.Size = New System.Drawing.Size(318, 22)
        Me.mnuGenerateFVU.Text = "Generate FVU File (F9)"
        '
        'mnuPrint27A
        '
        Me.mnuPrint27A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrint27A.Image = CType(resources.GetObject("mnuPrint27A.Image"), System.Drawing.Image)
        Me.mnuPrint27A.Name = "mnuPrint27A"
        Me.mnuPrint27A.Size = New System.Drawing.Size(318, 22)
        Me.mnuPrint27A.Text = "Prepare 27A (F10)"
        '
        'mnuGenerateCertiicates
        '
        Me.mnuGenerateCertiicates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGenerateCertiicates.Name = "mnuGenerateCertiicates"
        Me.mnuGenerateCertiicates.Size = New System.Drawing.Size(318, 22)
        Me.mnuGenerateCertiicates.Text = "Prepare Certificate(s) (F11)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(315, 6)
        '
        'mnuSearchEmployee
        '
        Me.mnuSearchEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSearchEmployee.Name = "mnuSearchEmployee"
        Me.mnuSearchEmployee.Size = New System.Drawing.Size(318, 22)
        Me.mnuSearchEmployee.Text = "Search Employee"
        '
        'mnuOpenCalculator
        '
        Me.mnuOpenCalculator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOpenCalculator.Name = "mnuOpenCalculator"
        Me.mnuOpenCalculator.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuOpenCalculator.Size = New System.Drawing.Size(318, 22)
        Me.mnuOpenCalculator.Text = "Open  Calculator"
        '
        'mnuPrintTable
        '
        Me.mnuPrintTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrintTable.Name = "mnuPrintTable"
        Me.mnuPrintTable.Size = New System.Drawing.Size(318, 22)
        Me.mnuPrintTable.Text = "Print / Preview Sheet"
        '
        'mnuDeleteEmpRow
        '
        Me.mnuDeleteEmpRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDeleteEmpRow.Image = CType(resources.GetObject("mnuDeleteEmpRow.Image"), System.Drawing.Image)
        Me.mnuDeleteEmpRow.Name = "mnuDeleteEmpRow"
        Me.mnuDeleteEmpRow.Size = New System.Drawing.Size(318, 22)
        Me.mnuDeleteEmpRow.Text = "Delete Row"
        '
        'DeleteAllRowsOfSelectedQuarterToolStripMenuItem
        '
        Me.DeleteAllRowsOfSelectedQuarterToolStripMenuItem.Name = "DeleteAllRowsOfSelectedQuarterToolStripMenuItem"
        Me.DeleteAllRowsOfSelectedQuarterToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.DeleteAllRowsOfSelectedQuarterToolStripMenuItem.Text = "Delete All Rows of Selected Quarter"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(315, 6)
        '
        'mnuUpdatePan
        '
        Me.mnuUpdatePan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUpdatePan.Name = "mnuUpdatePan"
        Me.mnuUpdatePan.Size = New System.Drawing.Size(318, 22)
        Me.mnuUpdatePan.Text = "Update PAN as per Master Data"
        '
        'mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem
        '
        Me.mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem.Name = "mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem"
        Me.mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem.Text = "Update from Monthly Salary Details"
        '
        'sprChallanDetails
        '
        Me.sprChallanDetails.About = "3.0.2004.2005"
        Me.sprChallanDetails.AccessibleDescription = "sprChallanDetails, Sheet1, Row 0, Column 0, "
        Me.sprChallanDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprChallanDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprChallanDetails.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentColumn
        Me.sprChallanDetails.ContextMenuStrip = Me.cnxtMnuChallan
        Me.sprChallanDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprChallanDetails.Location = New System.Drawing.Point(4, 49)
        Me.sprChallanDetails.Name = "sprChallanDetails"
        Me.sprChallanDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallanDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallanDetails_Sheet1})
        Me.sprChallanDetails.Size = New System.Drawing.Size(1013, 280)
        Me.sprChallanDetails.TabIndex = 29
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallanDetails.TextTipAppearance = TipAppearance1
        Me.ChallanToolTip.SetToolTip(Me.sprChallanDetails, "To prepare the challan select rows right click , select Prepare Challan Option. ")
        '
        'sprChallanDetails_Sheet1
        '
        Me.sprChallanDetails_Sheet1.Reset()
        Me.sprChallanDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallanDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallanDetails_Sheet1.ColumnCount = 16
        Me.sprChallanDetails_Sheet1.RowCount = 15
        Me.sprChallanDetails_Sheet1.Cells.Get(0, 5).Locked = True
        Me.sprChallanDetails_Sheet1.Cells.Get(0, 14).Value = ""
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee Id"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "ChallanId"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Challan Flag"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee Name"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN No."
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Salary For Month"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount Paid"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "TDS"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Surcharge"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "E.C"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Tax"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Payment Date"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Deduction Date"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Deposit Date"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Non / Lower Deduction"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "TransactionID"
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Label = "Employee Id"
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Width = 83.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprChallanDetails_Sheet1.Columns.Get(1).Label = "ChallanId"
        Me.sprChallanDetails_Sheet1.Columns.Get(1).Visible = False
        Me.sprChallanDetails_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Label = "Challan Flag"
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Visible = False
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Width = 65.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprChallanDetails_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Label = "Employee Name"
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Width = 151.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprChallanDetails_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Label = "PAN No."
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Width = 91.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprChallanDetails_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprChallanDetails_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Label = "Salary For Month"
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Width = 100.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999.99R
        Me.sprChallanDetails_Sheet1.Columns.Get(6).CellType = NumberCellType1
        Me.sprChallanDetails_Sheet1.Columns.Get(6).Label = "Amount Paid"
        Me.sprChallanDetails_Sheet1.Columns.Get(6).Width = 116.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0R
        Me.sprChallanDetails_Sheet1.Columns.Get(7).CellType = NumberCellType2
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Label = "TDS"
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Locked = False
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Width = 80.0!
        NumberCellType3.DecimalPlaces = 2
        Me.sprChallanDetails_Sheet1.Columns.Get(8).CellType = NumberCellType3
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Label = "Surcharge"
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Locked = False
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Width = 83.0!
        NumberCellType4.DecimalPlaces = 2
        Me.sprChallanDetails_Sheet1.Columns.Get(9).CellType = NumberCellType4
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Label = "E.C"
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Locked = False
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Width = 76.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.White
        NumberCellType5.DecimalPlaces = 2
        Me.sprChallanDetails_Sheet1.Columns.Get(10).CellType = NumberCellType5
        Me.sprChallanDetails_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Label = "Total Tax"
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Width = 89.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Label = "Payment Date"
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Width = 75.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(12).Label = "Deduction Date"
        Me.sprChallanDetails_Sheet1.Columns.Get(12).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(12).Width = 80.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallanDetails_Sheet1.Columns.Get(13).Label = "Deposit Date"
        Me.sprChallanDetails_Sheet1.Columns.Get(13).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(13).Width = 72.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"A", "B", "C"}
        Me.sprChallanDetails_Sheet1.Columns.Get(14).CellType = ComboBoxCellType1
        Me.sprChallanDetails_Sheet1.Columns.Get(14).Label = "Non / Lower Deduction"
        Me.sprChallanDetails_Sheet1.Columns.Get(14).Width = 90.0!
        Me.sprChallanDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprChallanDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallanDetails_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallanDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails_Sheet1.SelectionForeColor = System.Drawing.Color.Black
        Me.sprChallanDetails_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprChallanDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprChallanDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallanDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(944, 62)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 22)
        Me.btnClose.TabIndex = 32
        Me.btnClose.Text = "&Close"
        Me.ChallanToolTip.SetToolTip(Me.btnClose, "Click Here to Hide The Challan Details.")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnGenerate24Q
        '
        Me.btnGenerate24Q.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnGenerate24Q.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerate24Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerate24Q.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnGenerate24Q.Location = New System.Drawing.Point(885, 62)
        Me.btnGenerate24Q.Name = "btnGenerate24Q"
        Me.btnGenerate24Q.Size = New System.Drawing.Size(57, 22)
        Me.btnGenerate24Q.TabIndex = 31
        Me.btnGenerate24Q.Text = "E-TDS"
        Me.ChallanToolTip.SetToolTip(Me.btnGenerate24Q, "After preparing Challan Click Here to Generate Form No. 24Q.")
        Me.btnGenerate24Q.UseVisualStyleBackColor = True
        Me.btnGenerate24Q.Visible = False
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF6.Location = New System.Drawing.Point(826, 25)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(35, 21)
        Me.btnF6.TabIndex = 50
        Me.btnF6.Text = "F6"
        Me.ChallanToolTip.SetToolTip(Me.btnF6, "Save Challan")
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF11
        '
        Me.btnF11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF11.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF11.Location = New System.Drawing.Point(970, 25)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(35, 21)
        Me.btnF11.TabIndex = 48
        Me.btnF11.Text = "F11"
        Me.ChallanToolTip.SetToolTip(Me.btnF11, "Preapare Certificates")
        Me.btnF11.UseVisualStyleBackColor = True
        '
        'btnF10
        '
        Me.btnF10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF10.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF10.Location = New System.Drawing.Point(934, 25)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(35, 21)
        Me.btnF10.TabIndex = 47
        Me.btnF10.Text = "F10"
        Me.ChallanToolTip.SetToolTip(Me.btnF10, "Prepare 27A")
        Me.btnF10.UseVisualStyleBackColor = True
        '
        'btnF9
        '
        Me.btnF9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF9.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF9.Location = New System.Drawing.Point(898, 25)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(35, 21)
        Me.btnF9.TabIndex = 46
        Me.btnF9.Text = "F9"
        Me.ChallanToolTip.SetToolTip(Me.btnF9, "Prepare FVU File")
        Me.btnF9.UseVisualStyleBackColor = True
        '
        'btnChangeQuarter
        '
        Me.btnChangeQuarter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnChangeQuarter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChangeQuarter.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnChangeQuarter.Location = New System.Drawing.Point(754, 25)
        Me.btnChangeQuarter.Name = "btnChangeQuarter"
        Me.btnChangeQuarter.Size = New System.Drawing.Size(35, 21)
        Me.btnChangeQuarter.TabIndex = 42
        Me.btnChangeQuarter.Text = "F4"
        Me.ChallanToolTip.SetToolTip(Me.btnChangeQuarter, "Change Month")
        Me.btnChangeQuarter.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF2.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF2.Location = New System.Drawing.Point(718, 25)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(35, 21)
        Me.btnF2.TabIndex = 40
        Me.btnF2.Text = "F2"
        Me.ChallanToolTip.SetToolTip(Me.btnF2, "Change Quarter")
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF1
        '
        Me.btnF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF1.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF1.Location = New System.Drawing.Point(682, 25)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(35, 21)
        Me.btnF1.TabIndex = 39
        Me.btnF1.Text = "F1"
        Me.ChallanToolTip.SetToolTip(Me.btnF1, "Help")
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnF8.Location = New System.Drawing.Point(862, 25)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(35, 21)
        Me.btnF8.TabIndex = 54
        Me.btnF8.Text = "F8"
        Me.ChallanToolTip.SetToolTip(Me.btnF8, "Prepare Challan")
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'butSaveTransaction
        '
        Me.butSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butSaveTransaction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSaveTransaction.ForeColor = System.Drawing.Color.BlueViolet
        Me.butSaveTransaction.Location = New System.Drawing.Point(790, 25)
        Me.butSaveTransaction.Name = "butSaveTransaction"
        Me.butSaveTransaction.Size = New System.Drawing.Size(35, 21)
        Me.butSaveTransaction.TabIndex = 129
        Me.butSaveTransaction.Text = "F5"
        Me.ChallanToolTip.SetToolTip(Me.butSaveTransaction, "Save Transaction Details")
        Me.butSaveTransaction.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkFillFromMonth)
        Me.GroupBox1.Controls.Add(Me.pnlChangePeriod)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.pnlChangeMonth)
        Me.GroupBox1.Controls.Add(Me.pnlMiddlepanel)
        Me.GroupBox1.Controls.Add(Me.grpAdjustChallan)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.txtTotalTax)
        Me.GroupBox1.Controls.Add(Me.txtTotalEC)
        Me.GroupBox1.Controls.Add(Me.txtTotalSurcharge)
        Me.GroupBox1.Controls.Add(Me.txtTotalTDS)
        Me.GroupBox1.Controls.Add(Me.sprChallanDetails)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(-1, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1024, 360)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'chkFillFromMonth
        '
        Me.chkFillFromMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFillFromMonth.Location = New System.Drawing.Point(705, 330)
        Me.chkFillFromMonth.Name = "chkFillFromMonth"
        Me.chkFillFromMonth.Size = New System.Drawing.Size(317, 30)
        Me.chkFillFromMonth.TabIndex = 121
        Me.chkFillFromMonth.Text = "Always Load transaction as per Salary Month instead of Deduction Date for Quarter" & _
    "ly Transaction"
        Me.chkFillFromMonth.UseVisualStyleBackColor = True
        '
        'pnlChangePeriod
        '
        Me.pnlChangePeriod.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlChangePeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChangePeriod.Controls.Add(Me.Label2)
        Me.pnlChangePeriod.Controls.Add(Me.Label45)
        Me.pnlChangePeriod.Controls.Add(Me.txtChangeQuarter)
        Me.pnlChangePeriod.Location = New System.Drawing.Point(394, 53)
        Me.pnlChangePeriod.Name = "pnlChangePeriod"
        Me.pnlChangePeriod.Size = New System.Drawing.Size(309, 87)
        Me.pnlChangePeriod.TabIndex = 58
        Me.pnlChangePeriod.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(1, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Write the Quarter No. i.e. for Q1 write 1 and press Enter"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(99, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(108, 15)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "Change Quarter"
        '
        'txtChangeQuarter
        '
        Me.txtChangeQuarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChangeQuarter.Location = New System.Drawing.Point(107, 29)
        Me.txtChangeQuarter.Name = "txtChangeQuarter"
        Me.txtChangeQuarter.Size = New System.Drawing.Size(94, 20)
        Me.txtChangeQuarter.TabIndex = 1
        Me.txtChangeQuarter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Location = New System.Drawing.Point(1026, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(182, 614)
        Me.Panel3.TabIndex = 120
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(3, 163)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, 13)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "F8 - Prepare Challan"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(3, 223)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(110, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "F10 - Prepare 27A"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(3, 253)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(152, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "F11 - Prepare Certificates"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(3, 193)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(129, 13)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "F9 - Prepare FVU File"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(3, 133)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(133, 13)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "F5 - Save Transaction"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(3, 103)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(108, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "F6 - Save Challan"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(3, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(115, 13)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "F4 - Change Month"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(3, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(122, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "F2 - Change Quarter"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(3, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "F1 - Help"
        '
        'pnlChangeMonth
        '
        Me.pnlChangeMonth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlChangeMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChangeMonth.Controls.Add(Me.Label3)
        Me.pnlChangeMonth.Controls.Add(Me.Label1)
        Me.pnlChangeMonth.Controls.Add(Me.txtChangeMonth)
        Me.pnlChangeMonth.Location = New System.Drawing.Point(541, 51)
        Me.pnlChangeMonth.Name = "pnlChangeMonth"
        Me.pnlChangeMonth.Size = New System.Drawing.Size(312, 87)
        Me.pnlChangeMonth.TabIndex = 60
        Me.pnlChangeMonth.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(2, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(309, 31)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Write the Month No or Month Name. i.e. for MAR write 3 or just write Mar,Apr etc. " & _
    "and press Enter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(103, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Change Month"
        '
        'txtChangeMonth
        '
        Me.txtChangeMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChangeMonth.Location = New System.Drawing.Point(110, 29)
        Me.txtChangeMonth.Name = "txtChangeMonth"
        Me.txtChangeMonth.Size = New System.Drawing.Size(89, 20)
        Me.txtChangeMonth.TabIndex = 1
        Me.txtChangeMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlMiddlepanel
        '
        Me.pnlMiddlepanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMiddlepanel.Controls.Add(Me.cboChallanList1)
        Me.pnlMiddlepanel.Controls.Add(Me.cboEmployeeList1)
        Me.pnlMiddlepanel.Controls.Add(Me.Label8)
        Me.pnlMiddlepanel.Controls.Add(Me.Label6)
        Me.pnlMiddlepanel.Controls.Add(Me.Label5)
        Me.pnlMiddlepanel.Controls.Add(Me.Label10)
        Me.pnlMiddlepanel.Controls.Add(Me.mskPeriodTo)
        Me.pnlMiddlepanel.Controls.Add(Me.mskPeriodFrom)
        Me.pnlMiddlepanel.Controls.Add(Me.Label51)
        Me.pnlMiddlepanel.Controls.Add(Me.Label14)
        Me.pnlMiddlepanel.Controls.Add(Me.Label19)
        Me.pnlMiddlepanel.Controls.Add(Me.cboMonth)
        Me.pnlMiddlepanel.Controls.Add(Me.Label25)
        Me.pnlMiddlepanel.Controls.Add(Me.Label22)
        Me.pnlMiddlepanel.Controls.Add(Me.Label9)
        Me.pnlMiddlepanel.Controls.Add(Me.Label21)
        Me.pnlMiddlepanel.Controls.Add(Me.Label23)
        Me.pnlMiddlepanel.Controls.Add(Me.txtAckNo)
        Me.pnlMiddlepanel.Controls.Add(Me.cboChallanStaus)
        Me.pnlMiddlepanel.Controls.Add(Me.Label20)
        Me.pnlMiddlepanel.Controls.Add(Me.cboQuarter)
        Me.pnlMiddlepanel.Location = New System.Drawing.Point(1, 6)
        Me.pnlMiddlepanel.Name = "pnlMiddlepanel"
        Me.pnlMiddlepanel.Size = New System.Drawing.Size(1022, 41)
        Me.pnlMiddlepanel.TabIndex = 59
        '
        'cboChallanList1
        '
        Me.cboChallanList1.FormattingEnabled = True
        Me.cboChallanList1.Location = New System.Drawing.Point(788, 18)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(217, 21)
        Me.cboChallanList1.TabIndex = 57
        '
        'cboEmployeeList1
        '
        Me.cboEmployeeList1.FormattingEnabled = True
        Me.cboEmployeeList1.Location = New System.Drawing.Point(459, 18)
        Me.cboEmployeeList1.Name = "cboEmployeeList1"
        Me.cboEmployeeList1.Size = New System.Drawing.Size(234, 21)
        Me.cboEmployeeList1.TabIndex = 56
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(117, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 23)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Label8"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(88, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1, 23)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(2, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 1)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Label5"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(292, 2)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Month"
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.mskPeriodTo.Location = New System.Drawing.Point(128, 23)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(73, 13)
        Me.mskPeriodTo.TabIndex = 51
        Me.mskPeriodTo.TabStop = False
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.mskPeriodFrom.Location = New System.Drawing.Point(7, 23)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(73, 13)
        Me.mskPeriodFrom.TabIndex = 50
        Me.mskPeriodFrom.TabStop = False
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Black
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Location = New System.Drawing.Point(456, -1)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(1, 43)
        Me.Label51.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Location = New System.Drawing.Point(209, -2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 43)
        Me.Label14.TabIndex = 46
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(91, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "To"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"ALL", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonth.Location = New System.Drawing.Point(287, 19)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(73, 21)
        Me.cboMonth.TabIndex = 52
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(-2, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(212, 15)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Period"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(359, 2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Ack No."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(785, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Challan Seq. No."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(214, 2)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Quarter"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(692, 2)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 13)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Sort by"
        '
        'txtAckNo
        '
        Me.txtAckNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.txtAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckNo.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtAckNo.Location = New System.Drawing.Point(361, 19)
        Me.txtAckNo.Name = "txtAckNo"
        Me.txtAckNo.Size = New System.Drawing.Size(93, 20)
        Me.txtAckNo.TabIndex = 45
        '
        'cboChallanStaus
        '
        Me.cboChallanStaus.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboChallanStaus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanStaus.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboChallanStaus.FormattingEnabled = True
        Me.cboChallanStaus.Items.AddRange(New Object() {"All", "Prepared", "Not Prepared", "Finalised"})
        Me.cboChallanStaus.Location = New System.Drawing.Point(694, 18)
        Me.cboChallanStaus.Name = "cboChallanStaus"
        Me.cboChallanStaus.Size = New System.Drawing.Size(91, 21)
        Me.cboChallanStaus.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(458, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Employee"
        '
        'cboQuarter
        '
        Me.cboQuarter.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(213, 19)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(72, 21)
        Me.cboQuarter.TabIndex = 37
        '
        'grpAdjustChallan
        '
        Me.grpAdjustChallan.Controls.Add(Me.cboAdjustChallanAmount1)
        Me.grpAdjustChallan.Controls.Add(Me.btnAdjustChallanCancel)
        Me.grpAdjustChallan.Controls.Add(Me.btnAdjustChallan)
        Me.grpAdjustChallan.Location = New System.Drawing.Point(350, 140)
        Me.grpAdjustChallan.Name = "grpAdjustChallan"
        Me.grpAdjustChallan.Size = New System.Drawing.Size(327, 100)
        Me.grpAdjustChallan.TabIndex = 57
        Me.grpAdjustChallan.TabStop = False
        Me.grpAdjustChallan.Visible = False
        '
        'cboAdjustChallanAmount1
        '
        Me.cboAdjustChallanAmount1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdjustChallanAmount1.DropDownWidth = 500
        Me.cboAdjustChallanAmount1.FormattingEnabled = True
        Me.cboAdjustChallanAmount1.Location = New System.Drawing.Point(55, 24)
        Me.cboAdjustChallanAmount1.Name = "cboAdjustChallanAmount1"
        Me.cboAdjustChallanAmount1.Size = New System.Drawing.Size(237, 21)
        Me.cboAdjustChallanAmount1.TabIndex = 66
        '
        'btnAdjustChallanCancel
        '
        Me.btnAdjustChallanCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdjustChallanCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdjustChallanCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjustChallanCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAdjustChallanCancel.Location = New System.Drawing.Point(167, 55)
        Me.btnAdjustChallanCancel.Name = "btnAdjustChallanCancel"
        Me.btnAdjustChallanCancel.Size = New System.Drawing.Size(54, 23)
        Me.btnAdjustChallanCancel.TabIndex = 65
        Me.btnAdjustChallanCancel.Text = "&Cancel"
        Me.btnAdjustChallanCancel.UseVisualStyleBackColor = True
        '
        'btnAdjustChallan
        '
        Me.btnAdjustChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdjustChallan.FlatAppearance.BorderColor = System.Drawing.Color.BlueViolet
        Me.btnAdjustChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdjustChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjustChallan.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAdjustChallan.Location = New System.Drawing.Point(107, 55)
        Me.btnAdjustChallan.Name = "btnAdjustChallan"
        Me.btnAdjustChallan.Size = New System.Drawing.Size(54, 23)
        Me.btnAdjustChallan.TabIndex = 64
        Me.btnAdjustChallan.Text = "&OK"
        Me.btnAdjustChallan.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(183, 332)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(103, 15)
        Me.Label41.TabIndex = 56
        Me.Label41.Text = "Challan Prepared"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(28, 332)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 15)
        Me.Label40.TabIndex = 55
        Me.Label40.Text = "Challan Finalised"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(161, 333)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(16, 15)
        Me.Button6.TabIndex = 54
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(6, 333)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(16, 15)
        Me.Button10.TabIndex = 53
        Me.Button10.UseVisualStyleBackColor = False
        '
        'txtTotalTax
        '
        Me.txtTotalTax.BackColor = System.Drawing.Color.White
        Me.txtTotalTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTax.Enabled = False
        Me.txtTotalTax.ForeColor = System.Drawing.Color.Maroon
        Me.txtTotalTax.Location = New System.Drawing.Point(622, 336)
        Me.txtTotalTax.Name = "txtTotalTax"
        Me.txtTotalTax.ReadOnly = True
        Me.txtTotalTax.Size = New System.Drawing.Size(72, 20)
        Me.txtTotalTax.TabIndex = 50
        '
        'txtTotalEC
        '
        Me.txtTotalEC.BackColor = System.Drawing.Color.White
        Me.txtTotalEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalEC.Enabled = False
        Me.txtTotalEC.ForeColor = System.Drawing.Color.Maroon
        Me.txtTotalEC.Location = New System.Drawing.Point(532, 336)
        Me.txtTotalEC.Name = "txtTotalEC"
        Me.txtTotalEC.ReadOnly = True
        Me.txtTotalEC.Size = New System.Drawing.Size(70, 20)
        Me.txtTotalEC.TabIndex = 49
        '
        'txtTotalSurcharge
        '
        Me.txtTotalSurcharge.BackColor = System.Drawing.Color.White
        Me.txtTotalSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSurcharge.Enabled = False
        Me.txtTotalSurcharge.ForeColor = System.Drawing.Color.Maroon
        Me.txtTotalSurcharge.Location = New System.Drawing.Point(448, 336)
        Me.txtTotalSurcharge.Name = "txtTotalSurcharge"
        Me.txtTotalSurcharge.ReadOnly = True
        Me.txtTotalSurcharge.Size = New System.Drawing.Size(74, 20)
        Me.txtTotalSurcharge.TabIndex = 48
        '
        'txtTotalTDS
        '
        Me.txtTotalTDS.BackColor = System.Drawing.Color.White
        Me.txtTotalTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTDS.Enabled = False
        Me.txtTotalTDS.ForeColor = System.Drawing.Color.Maroon
        Me.txtTotalTDS.Location = New System.Drawing.Point(369, 336)
        Me.txtTotalTDS.Name = "txtTotalTDS"
        Me.txtTotalTDS.ReadOnly = True
        Me.txtTotalTDS.Size = New System.Drawing.Size(70, 20)
        Me.txtTotalTDS.TabIndex = 47
        '
        'cnxtChallanMenu
        '
        Me.cnxtChallanMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusaveChallan, Me.mnuDeleteChalla, Me.mnuPreviewChallan, Me.mnuPrintChallan, Me.mnuEPayment})
        Me.cnxtChallanMenu.Name = "cnxtChallanMenu"
        Me.cnxtChallanMenu.Size = New System.Drawing.Size(203, 114)
        '
        'mnusaveChallan
        '
        Me.mnusaveChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnusaveChallan.Name = "mnusaveChallan"
        Me.mnusaveChallan.ShortcutKeyDisplayString = "F6"
        Me.mnusaveChallan.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnusaveChallan.Size = New System.Drawing.Size(202, 22)
        Me.mnusaveChallan.Text = "Save Challan"
        '
        'mnuDeleteChalla
        '
        Me.mnuDeleteChalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDeleteChalla.Name = "mnuDeleteChalla"
        Me.mnuDeleteChalla.ShortcutKeyDisplayString = "Alt + D"
        Me.mnuDeleteChalla.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDeleteChalla.Size = New System.Drawing.Size(202, 22)
        Me.mnuDeleteChalla.Text = "&Delete Challan"
        '
        'mnuPreviewChallan
        '
        Me.mnuPreviewChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPreviewChallan.Name = "mnuPreviewChallan"
        Me.mnuPreviewChallan.ShortcutKeyDisplayString = "Alt + V"
        Me.mnuPreviewChallan.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPreviewChallan.Size = New System.Drawing.Size(202, 22)
        Me.mnuPreviewChallan.Text = "Pre&view Challan"
        '
        'mnuPrintChallan
        '
        Me.mnuPrintChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrintChallan.Image = CType(resources.GetObject("mnuPrintChallan.Image"), System.Drawing.Image)
        Me.mnuPrintChallan.Name = "mnuPrintChallan"
        Me.mnuPrintChallan.ShortcutKeyDisplayString = "Alt + P"
        Me.mnuPrintChallan.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrintChallan.Size = New System.Drawing.Size(202, 22)
        Me.mnuPrintChallan.Text = "&Print Challan"
        '
        'mnuEPayment
        '
        Me.mnuEPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEPayment.Name = "mnuEPayment"
        Me.mnuEPayment.Size = New System.Drawing.Size(202, 22)
        Me.mnuEPayment.Text = "E-Payment"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.lblTANName)
        Me.Panel2.Controls.Add(Me.txtPRNPrevious)
        Me.Panel2.Controls.Add(Me.chkRegular)
        Me.Panel2.Controls.Add(Me.butSaveTransaction)
        Me.Panel2.Controls.Add(Me.lblFY)
        Me.Panel2.Controls.Add(Me.btnF11)
        Me.Panel2.Controls.Add(Me.btnF8)
        Me.Panel2.Controls.Add(Me.btnF1)
        Me.Panel2.Controls.Add(Me.btnF10)
        Me.Panel2.Controls.Add(Me.lblReadOnly)
        Me.Panel2.Controls.Add(Me.btnF2)
        Me.Panel2.Controls.Add(Me.btnF6)
        Me.Panel2.Controls.Add(Me.btnChangeQuarter)
        Me.Panel2.Controls.Add(Me.btnF9)
        Me.Panel2.Controls.Add(Me.lblDeductorName)
        Me.Panel2.Controls.Add(Me.cboFinancialYear)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.lblBranch)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 51)
        Me.Panel2.TabIndex = 20
        '
        'txtPRNPrevious
        '
        Me.txtPRNPrevious.BackColor = System.Drawing.Color.White
        Me.txtPRNPrevious.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRNPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRNPrevious.Location = New System.Drawing.Point(826, 2)
        Me.txtPRNPrevious.Name = "txtPRNPrevious"
        Me.txtPRNPrevious.Size = New System.Drawing.Size(178, 21)
        Me.txtPRNPrevious.TabIndex = 53
        '
        'chkRegular
        '
        Me.chkRegular.AutoSize = True
        Me.chkRegular.Checked = True
        Me.chkRegular.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRegular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRegular.Location = New System.Drawing.Point(586, 4)
        Me.chkRegular.Name = "chkRegular"
        Me.chkRegular.Size = New System.Drawing.Size(239, 17)
        Me.chkRegular.TabIndex = 130
        Me.chkRegular.Text = "Return Filed for Previous Period with Ack. No."
        Me.chkRegular.UseVisualStyleBackColor = True
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFY.Location = New System.Drawing.Point(4, 31)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(104, 15)
        Me.lblFY.TabIndex = 120
        Me.lblFY.Text = "F.Y. 2010-2011"
        Me.lblFY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(214, 32)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(83, 15)
        Me.lblReadOnly.TabIndex = 119
        Me.lblReadOnly.Text = "(Read Only)"
        Me.lblReadOnly.Visible = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorName.Location = New System.Drawing.Point(4, 2)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(352, 21)
        Me.lblDeductorName.TabIndex = 53
        Me.lblDeductorName.Text = "Label1"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(42, 3)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(96, 21)
        Me.cboFinancialYear.TabIndex = 36
        Me.cboFinancialYear.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(5, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "F.Y."
        Me.Label4.Visible = False
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(400, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(170, 21)
        Me.Label49.TabIndex = 41
        Me.Label49.Text = "TDS Details (Salary)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"ALL"})
        Me.cboBranch.Location = New System.Drawing.Point(371, 26)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(305, 21)
        Me.cboBranch.TabIndex = 128
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.BackColor = System.Drawing.Color.Transparent
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBranch.Location = New System.Drawing.Point(317, 28)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(52, 15)
        Me.lblBranch.TabIndex = 127
        Me.lblBranch.Text = "Branch"
        Me.lblBranch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sprEChallan
        '
        Me.sprEChallan.About = "3.0.2004.2005"
        Me.sprEChallan.AccessibleDescription = "sprEChallan, Sheet1, Row 0, Column 0, "
        Me.sprEChallan.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEChallan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEChallan.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentColumn
        Me.sprEChallan.ContextMenuStrip = Me.cnxtChallanMenu
        Me.sprEChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEChallan.Location = New System.Drawing.Point(4, 21)
        Me.sprEChallan.Name = "sprEChallan"
        Me.sprEChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEChallan_Sheet1})
        Me.sprEChallan.Size = New System.Drawing.Size(1014, 163)
        Me.sprEChallan.TabIndex = 7
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEChallan.TextTipAppearance = TipAppearance2
        '
        'sprEChallan_Sheet1
        '
        Me.sprEChallan_Sheet1.Reset()
        Me.sprEChallan_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEChallan_Sheet1.ColumnCount = 24
        Me.sprEChallan_Sheet1.ColumnHeader.RowCount = 2
        Me.sprEChallan_Sheet1.RowCount = 5
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan Date"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Tax Applicable"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Nature of Payment"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Quarter"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 7
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Payment Details"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount Paid / Credited"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Tax"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Surcharge"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Education Cess"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Total TDS"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Total"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).ColumnSpan = 3
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Cheque Details"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 4
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Receiving Bank Details"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Transfer Voucher No."
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "ChallanID"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "ChallanFlag"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Paid By Book Entry"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "ChallanID"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Tax"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Surcharge"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Edu. Cess"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Interest"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Fees u/s 234E"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Penalty"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "Other"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "Cheque No."
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "Dated"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "Drawn ON"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "Bank Branch Name"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "BSR Code"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "Payment Date"
        Me.sprEChallan_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "Challan Sr. No."
        Me.sprEChallan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEChallan_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEChallan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprEChallan_Sheet1.ColumnHeader.Rows.Get(1).Height = 22.0!
        Me.sprEChallan_Sheet1.Columns.Get(0).Label = "ChallanID"
        Me.sprEChallan_Sheet1.Columns.Get(0).Visible = False
        Me.sprEChallan_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprEChallan_Sheet1.Columns.Get(1).Width = 100.0!
        Me.sprEChallan_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.Columns.Get(2).Locked = True
        Me.sprEChallan_Sheet1.Columns.Get(2).Width = 125.0!
        Me.sprEChallan_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEChallan_Sheet1.Columns.Get(3).Locked = True
        Me.sprEChallan_Sheet1.Columns.Get(3).Width = 79.0!
        Me.sprEChallan_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEChallan_Sheet1.Columns.Get(4).Locked = True
        Me.sprEChallan_Sheet1.Columns.Get(4).Width = 59.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.sprEChallan_Sheet1.Columns.Get(5).Label = "Tax"
        Me.sprEChallan_Sheet1.Columns.Get(5).Width = 81.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.sprEChallan_Sheet1.Columns.Get(6).Label = "Surcharge"
        Me.sprEChallan_Sheet1.Columns.Get(6).Width = 74.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(7).CellType = NumberCellType8
        Me.sprEChallan_Sheet1.Columns.Get(7).Label = "Edu. Cess"
        Me.sprEChallan_Sheet1.Columns.Get(7).Width = 82.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(8).CellType = NumberCellType9
        Me.sprEChallan_Sheet1.Columns.Get(8).Label = "Interest"
        Me.sprEChallan_Sheet1.Columns.Get(8).Width = 71.0!
        Me.sprEChallan_Sheet1.Columns.Get(9).CellType = NumberCellType10
        Me.sprEChallan_Sheet1.Columns.Get(9).Label = "Fees u/s 234E"
        Me.sprEChallan_Sheet1.Columns.Get(9).Width = 118.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(10).CellType = NumberCellType11
        Me.sprEChallan_Sheet1.Columns.Get(10).Label = "Penalty"
        Me.sprEChallan_Sheet1.Columns.Get(10).Width = 71.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(11).CellType = NumberCellType12
        Me.sprEChallan_Sheet1.Columns.Get(11).Label = "Other"
        Me.sprEChallan_Sheet1.Columns.Get(11).Width = 71.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MinimumValue = 0R
        Me.sprEChallan_Sheet1.Columns.Get(12).CellType = NumberCellType13
        Me.sprEChallan_Sheet1.Columns.Get(12).Width = 88.0!
        Me.sprEChallan_Sheet1.Columns.Get(13).Label = "Cheque No."
        Me.sprEChallan_Sheet1.Columns.Get(13).Width = 95.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEChallan_Sheet1.Columns.Get(14).CellType = MaskCellType1
        Me.sprEChallan_Sheet1.Columns.Get(14).Label = "Dated"
        Me.sprEChallan_Sheet1.Columns.Get(14).Width = 84.0!
        Me.sprEChallan_Sheet1.Columns.Get(15).Label = "Drawn ON"
        Me.sprEChallan_Sheet1.Columns.Get(15).Width = 146.0!
        Me.sprEChallan_Sheet1.Columns.Get(16).Label = "Bank Branch Name"
        Me.sprEChallan_Sheet1.Columns.Get(16).Width = 140.0!
        TextCellType6.MaxLength = 7
        Me.sprEChallan_Sheet1.Columns.Get(17).CellType = TextCellType6
        Me.sprEChallan_Sheet1.Columns.Get(17).Label = "BSR Code"
        Me.sprEChallan_Sheet1.Columns.Get(17).Width = 88.0!
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprEChallan_Sheet1.Columns.Get(18).CellType = MaskCellType2
        Me.sprEChallan_Sheet1.Columns.Get(18).Label = "Payment Date"
        Me.sprEChallan_Sheet1.Columns.Get(18).Width = 117.0!
        TextCellType7.MaxLength = 8
        Me.sprEChallan_Sheet1.Columns.Get(19).CellType = TextCellType7
        Me.sprEChallan_Sheet1.Columns.Get(19).Label = "Challan Sr. No."
        Me.sprEChallan_Sheet1.Columns.Get(19).Width = 104.0!
        Me.sprEChallan_Sheet1.Columns.Get(20).Width = 87.0!
        Me.sprEChallan_Sheet1.Columns.Get(21).Visible = False
        Me.sprEChallan_Sheet1.Columns.Get(22).Visible = False
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Y", "N"}
        Me.sprEChallan_Sheet1.Columns.Get(23).CellType = ComboBoxCellType2
        Me.sprEChallan_Sheet1.Columns.Get(23).Width = 90.0!
        Me.sprEChallan_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEChallan_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprEChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEChallan_Sheet1.SelectionBackColor = System.Drawing.Color.Gainsboro
        Me.sprEChallan_Sheet1.SelectionForeColor = System.Drawing.Color.Black
        Me.sprEChallan_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprEChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprEChallan.SetViewportLeftColumn(0, 0, 1)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lnkDownLoadChallanFile)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtTotalChallan)
        Me.GroupBox2.Controls.Add(Me.sprEChallan)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(-1, 408)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1024, 224)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Challan Details"
        '
        'lnkDownLoadChallanFile
        '
        Me.lnkDownLoadChallanFile.AutoSize = True
        Me.lnkDownLoadChallanFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownLoadChallanFile.LinkColor = System.Drawing.Color.BlueViolet
        Me.lnkDownLoadChallanFile.Location = New System.Drawing.Point(175, 7)
        Me.lnkDownLoadChallanFile.Name = "lnkDownLoadChallanFile"
        Me.lnkDownLoadChallanFile.Size = New System.Drawing.Size(215, 13)
        Me.lnkDownLoadChallanFile.TabIndex = 558
        Me.lnkDownLoadChallanFile.TabStop = True
        Me.lnkDownLoadChallanFile.Text = "Click Here to Download Challan File."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(709, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 15)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Total Challan Amount"
        '
        'txtTotalChallan
        '
        Me.txtTotalChallan.BackColor = System.Drawing.Color.White
        Me.txtTotalChallan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalChallan.ForeColor = System.Drawing.Color.Maroon
        Me.txtTotalChallan.Location = New System.Drawing.Point(863, 189)
        Me.txtTotalChallan.Name = "txtTotalChallan"
        Me.txtTotalChallan.ReadOnly = True
        Me.txtTotalChallan.Size = New System.Drawing.Size(74, 21)
        Me.txtTotalChallan.TabIndex = 57
        '
        'lblTANName
        '
        Me.lblTANName.AutoSize = True
        Me.lblTANName.Location = New System.Drawing.Point(268, 8)
        Me.lblTANName.Name = "lblTANName"
        Me.lblTANName.Size = New System.Drawing.Size(0, 13)
        Me.lblTANName.TabIndex = 131
        '
        'frmPrepareChallan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 733)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnGenerate24Q)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPrepareChallan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.cnxtMnuChallan.ResumeLayout(False)
        CType(Me.sprChallanDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallanDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlChangePeriod.ResumeLayout(False)
        Me.pnlChangePeriod.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlChangeMonth.ResumeLayout(False)
        Me.pnlChangeMonth.PerformLayout()
        Me.pnlMiddlepanel.ResumeLayout(False)
        Me.pnlMiddlepanel.PerformLayout()
        Me.grpAdjustChallan.ResumeLayout(False)
        Me.cnxtChallanMenu.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprEChallan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
