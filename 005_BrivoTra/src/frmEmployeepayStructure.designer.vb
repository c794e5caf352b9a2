Partial Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeepayStructure))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim LineBorder6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, False, False, False)
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType
        Dim LineBorder7 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, False, False, False)
        Dim LineBorder8 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, False, False, False)
        Dim LineBorder9 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, False, False, False)
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, True, True, True, False)
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, True, True, False)
        Dim LineBorder5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder10 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder11 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder17 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, True, True, True)
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.sprPaymentStructure = New FarPoint.Win.Spread.FpSpread
        Me.cnxtMnuSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopyPayScale = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdatePayStructureAsperFormula = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AppyPayScaleToAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuApplyPayScaleRange = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrepareExcelTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportFromExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintPreviewSheet = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCalculator = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSearchEMployee = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddEmployees = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateIncrementLetterForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenIncrementLetterSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeCTCAnnexureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprPaymentStructure_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.EmployeePayStructureToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCopyDetails = New System.Windows.Forms.Button
        Me.btnTDSComputation = New System.Windows.Forms.Button
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.cboClass = New System.Windows.Forms.ComboBox
        Me.cboSearchBranch = New System.Windows.Forms.ComboBox
        Me.chkShowPFEMployees = New System.Windows.Forms.CheckBox
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.lblReadOnly = New System.Windows.Forms.Label
        Me.btnScaleOK = New System.Windows.Forms.Button
        Me.btnScaleClose = New System.Windows.Forms.Button
        Me.cboWorkingAt = New System.Windows.Forms.ComboBox
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.cboPayScalSort = New System.Windows.Forms.ComboBox
        Me.cboEmpList = New System.Windows.Forms.ComboBox
        Me.cboPayScaleRange = New System.Windows.Forms.ComboBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.sprAmployeeMasterList = New FarPoint.Win.Spread.FpSpread
        Me.sprAmployeeMasterList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.txtEmpCode = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlMiddlepanel = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblPayScale = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.grpPayScale = New System.Windows.Forms.GroupBox
        Me.lblGrpPayScaleLable = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.grpAddEmployees = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCloseEmployee = New System.Windows.Forms.Button
        Me.grpProgBarload = New System.Windows.Forms.GroupBox
        Me.lblPercent = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.ProgressBarl = New System.Windows.Forms.ProgressBar
        Me.grpIncrementLetter = New System.Windows.Forms.GroupBox
        Me.cboFontFamily = New System.Windows.Forms.ComboBox
        Me.txtFontSize = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnSaveSetting = New System.Windows.Forms.Button
        Me.btnPrintLetter = New System.Windows.Forms.Button
        Me.btnCloseLetter = New System.Windows.Forms.Button
        Me.sprIncrementLetter = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHideRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowHiddenRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBrowseLogo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadDefaultPayslip = New System.Windows.Forms.ToolStripMenuItem
        Me.sprIncrementLetter_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblEmpCode = New System.Windows.Forms.Label
        Me.btnViewPayscaleLogHistory = New System.Windows.Forms.Button
        Me.grpLogHistory = New System.Windows.Forms.GroupBox
        Me.btnCloseHistory = New System.Windows.Forms.Button
        Me.sprLog = New FarPoint.Win.Spread.FpSpread
        Me.sprLog_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        CType(Me.sprPaymentStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtMnuSpread.SuspendLayout()
        CType(Me.sprPaymentStructure_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAmployeeMasterList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAmployeeMasterList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlMiddlepanel.SuspendLayout()
        Me.grpPayScale.SuspendLayout()
        Me.grpAddEmployees.SuspendLayout()
        Me.grpProgBarload.SuspendLayout()
        Me.grpIncrementLetter.SuspendLayout()
        CType(Me.sprIncrementLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprIncrementLetter_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLogHistory.SuspendLayout()
        CType(Me.sprLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLog_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprPaymentStructure
        '
        Me.sprPaymentStructure.About = "3.0.2004.2005"
        Me.sprPaymentStructure.AccessibleDescription = "sprPaymentStructure, Sheet1, Row 0, Column 0, "
        Me.sprPaymentStructure.BackColor = System.Drawing.Color.White
        Me.sprPaymentStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPaymentStructure.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
        Me.sprPaymentStructure.ContextMenuStrip = Me.cnxtMnuSpread
        Me.sprPaymentStructure.EditModeReplace = True
        Me.sprPaymentStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentStructure.Location = New System.Drawing.Point(4, 130)
        Me.sprPaymentStructure.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPaymentStructure.MoveActiveOnFocus = False
        Me.sprPaymentStructure.Name = "sprPaymentStructure"
        Me.sprPaymentStructure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPaymentStructure.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaymentStructure_Sheet1})
        Me.sprPaymentStructure.Size = New System.Drawing.Size(1340, 511)
        Me.sprPaymentStructure.TabIndex = 75
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPaymentStructure.TextTipAppearance = TipAppearance3
        Me.sprPaymentStructure.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.EmployeePayStructureToolTip.SetToolTip(Me.sprPaymentStructure, resources.GetString("sprPaymentStructure.ToolTip"))
        '
        'cnxtMnuSpread
        '
        Me.cnxtMnuSpread.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cnxtMnuSpread.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnxtMnuSpread.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cnxtMnuSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyPayScale, Me.mnuUpdatePayStructureAsperFormula, Me.ApplyFormulaToolStripMenuItem, Me.RemoveFormulaToolStripMenuItem, Me.ToolStripSeparator1, Me.AppyPayScaleToAllToolStripMenuItem, Me.mnuApplyPayScaleRange, Me.ToolStripSeparator2, Me.mnuPrepareExcelTemplate, Me.mnuImportFromExcel, Me.ToolStripSeparator3, Me.ToolStripMenuItem2, Me.ToolStripSeparator5, Me.mnuDeleteRows, Me.mnuPrintPreviewSheet, Me.ToolStripMenuItem1, Me.mnuCalculator, Me.ToolStripSeparator4, Me.mnuSearchEMployee, Me.mnuAddEmployees, Me.GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem, Me.GenerateIncrementLetterForAllToolStripMenuItem, Me.OpenIncrementLetterSettingToolStripMenuItem, Me.EmployeeCTCAnnexureToolStripMenuItem})
        Me.cnxtMnuSpread.Name = "cnxtMnuSpread"
        Me.cnxtMnuSpread.Size = New System.Drawing.Size(518, 556)
        '
        'mnuCopyPayScale
        '
        Me.mnuCopyPayScale.Name = "mnuCopyPayScale"
        Me.mnuCopyPayScale.Size = New System.Drawing.Size(517, 26)
        Me.mnuCopyPayScale.Text = "Copy Pay Scale of selected month from Mapped Organisation"
        '
        'mnuUpdatePayStructureAsperFormula
        '
        Me.mnuUpdatePayStructureAsperFormula.Name = "mnuUpdatePayStructureAsperFormula"
        Me.mnuUpdatePayStructureAsperFormula.Size = New System.Drawing.Size(517, 26)
        Me.mnuUpdatePayStructureAsperFormula.Text = "Update Pay Structure as per the Formulae Defined"
        '
        'ApplyFormulaToolStripMenuItem
        '
        Me.ApplyFormulaToolStripMenuItem.Name = "ApplyFormulaToolStripMenuItem"
        Me.ApplyFormulaToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.ApplyFormulaToolStripMenuItem.Text = "Apply Formula"
        '
        'RemoveFormulaToolStripMenuItem
        '
        Me.RemoveFormulaToolStripMenuItem.Name = "RemoveFormulaToolStripMenuItem"
        Me.RemoveFormulaToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.RemoveFormulaToolStripMenuItem.Text = "Remove Formula"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(514, 6)
        '
        'AppyPayScaleToAllToolStripMenuItem
        '
        Me.AppyPayScaleToAllToolStripMenuItem.Name = "AppyPayScaleToAllToolStripMenuItem"
        Me.AppyPayScaleToAllToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.AppyPayScaleToAllToolStripMenuItem.Text = "Appy Pay Scale to all"
        '
        'mnuApplyPayScaleRange
        '
        Me.mnuApplyPayScaleRange.ForeColor = System.Drawing.Color.Black
        Me.mnuApplyPayScaleRange.Image = CType(resources.GetObject("mnuApplyPayScaleRange.Image"), System.Drawing.Image)
        Me.mnuApplyPayScaleRange.Name = "mnuApplyPayScaleRange"
        Me.mnuApplyPayScaleRange.Size = New System.Drawing.Size(517, 26)
        Me.mnuApplyPayScaleRange.Text = "Apply Pay Scale "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(514, 6)
        '
        'mnuPrepareExcelTemplate
        '
        Me.mnuPrepareExcelTemplate.Name = "mnuPrepareExcelTemplate"
        Me.mnuPrepareExcelTemplate.Size = New System.Drawing.Size(517, 26)
        Me.mnuPrepareExcelTemplate.Text = "Prepare Excel Template"
        '
        'mnuImportFromExcel
        '
        Me.mnuImportFromExcel.Name = "mnuImportFromExcel"
        Me.mnuImportFromExcel.Size = New System.Drawing.Size(517, 26)
        Me.mnuImportFromExcel.Text = "Import Pay Scale from Excel Template"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(514, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(517, 26)
        Me.ToolStripMenuItem2.Text = "Define Investment and Deductions for Estimated Tax Computation."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(514, 6)
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.ForeColor = System.Drawing.Color.Black
        Me.mnuDeleteRows.Image = CType(resources.GetObject("mnuDeleteRows.Image"), System.Drawing.Image)
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Size = New System.Drawing.Size(517, 26)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintPreviewSheet
        '
        Me.mnuPrintPreviewSheet.ForeColor = System.Drawing.Color.Black
        Me.mnuPrintPreviewSheet.Image = CType(resources.GetObject("mnuPrintPreviewSheet.Image"), System.Drawing.Image)
        Me.mnuPrintPreviewSheet.Name = "mnuPrintPreviewSheet"
        Me.mnuPrintPreviewSheet.Size = New System.Drawing.Size(517, 26)
        Me.mnuPrintPreviewSheet.Text = "Print / Preview Sheet"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(517, 26)
        Me.ToolStripMenuItem1.Text = "Export Sheet"
        '
        'mnuCalculator
        '
        Me.mnuCalculator.ForeColor = System.Drawing.Color.Black
        Me.mnuCalculator.Image = CType(resources.GetObject("mnuCalculator.Image"), System.Drawing.Image)
        Me.mnuCalculator.Name = "mnuCalculator"
        Me.mnuCalculator.Size = New System.Drawing.Size(517, 26)
        Me.mnuCalculator.Text = "Open Calculator"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(514, 6)
        '
        'mnuSearchEMployee
        '
        Me.mnuSearchEMployee.ForeColor = System.Drawing.Color.Black
        Me.mnuSearchEMployee.Name = "mnuSearchEMployee"
        Me.mnuSearchEMployee.Size = New System.Drawing.Size(517, 26)
        Me.mnuSearchEMployee.Text = "Search Employee"
        '
        'mnuAddEmployees
        '
        Me.mnuAddEmployees.Name = "mnuAddEmployees"
        Me.mnuAddEmployees.Size = New System.Drawing.Size(517, 26)
        Me.mnuAddEmployees.Text = "Add Employee(s)"
        '
        'GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem
        '
        Me.GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem.Name = "GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem"
        Me.GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.GenerateIncrementLetterForSelectedEmployeeToolStripMenuItem.Text = "Generate Increment Letter for Selected Employee"
        '
        'GenerateIncrementLetterForAllToolStripMenuItem
        '
        Me.GenerateIncrementLetterForAllToolStripMenuItem.Name = "GenerateIncrementLetterForAllToolStripMenuItem"
        Me.GenerateIncrementLetterForAllToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.GenerateIncrementLetterForAllToolStripMenuItem.Text = "Generate Increment Letter for All in Current Month "
        Me.GenerateIncrementLetterForAllToolStripMenuItem.Visible = False
        '
        'OpenIncrementLetterSettingToolStripMenuItem
        '
        Me.OpenIncrementLetterSettingToolStripMenuItem.Name = "OpenIncrementLetterSettingToolStripMenuItem"
        Me.OpenIncrementLetterSettingToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.OpenIncrementLetterSettingToolStripMenuItem.Text = "Open Increment Letter Setting"
        '
        'EmployeeCTCAnnexureToolStripMenuItem
        '
        Me.EmployeeCTCAnnexureToolStripMenuItem.Name = "EmployeeCTCAnnexureToolStripMenuItem"
        Me.EmployeeCTCAnnexureToolStripMenuItem.Size = New System.Drawing.Size(517, 26)
        Me.EmployeeCTCAnnexureToolStripMenuItem.Text = "Employee CTC Annexure"
        '
        'sprPaymentStructure_Sheet1
        '
        Me.sprPaymentStructure_Sheet1.Reset()
        Me.sprPaymentStructure_Sheet1.SheetName = "Sheet1"
        Me.sprPaymentStructure_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPaymentStructure_Sheet1.ColumnCount = 24
        Me.sprPaymentStructure_Sheet1.RowCount = 50
        Me.sprPaymentStructure_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprPaymentStructure_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Emp. Code"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "w.e.f (Month)"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Pay Grade"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Salary Rivision w.e.f"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprPaymentStructure_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentStructure_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPaymentStructure_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaymentStructure_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprPaymentStructure_Sheet1.Columns.Get(1).Label = "Emp. Code"
        Me.sprPaymentStructure_Sheet1.Columns.Get(1).Width = 97.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprPaymentStructure_Sheet1.Columns.Get(2).Width = 226.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaymentStructure_Sheet1.Columns.Get(3).Label = "w.e.f (Month)"
        Me.sprPaymentStructure_Sheet1.Columns.Get(3).Width = 104.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprPaymentStructure_Sheet1.Columns.Get(4).Label = "Pay Grade"
        Me.sprPaymentStructure_Sheet1.Columns.Get(4).Width = 93.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprPaymentStructure_Sheet1.Columns.Get(5).CellType = MaskCellType1
        Me.sprPaymentStructure_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaymentStructure_Sheet1.Columns.Get(5).Label = "Salary Rivision w.e.f"
        Me.sprPaymentStructure_Sheet1.Columns.Get(5).Width = 103.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(6).Width = 95.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(7).Width = 100.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(8).Width = 115.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(9).Width = 107.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(10).Width = 101.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(11).Width = 104.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(12).Width = 107.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(13).Width = 98.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(14).Width = 95.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(15).Width = 101.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(16).Width = 106.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(17).Width = 85.0!
        Me.sprPaymentStructure_Sheet1.Columns.Get(18).Width = 98.0!
        Me.sprPaymentStructure_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPaymentStructure_Sheet1.FrozenColumnCount = 3
        Me.sprPaymentStructure_Sheet1.PrintInfo.Footer = ""
        Me.sprPaymentStructure_Sheet1.PrintInfo.Header = ""
        Me.sprPaymentStructure_Sheet1.PrintInfo.JobName = ""
        Me.sprPaymentStructure_Sheet1.PrintInfo.Printer = ""
        Me.sprPaymentStructure_Sheet1.RowHeader.AutoTextIndex = 0
        CType(Me.sprPaymentStructure_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPaymentStructure_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprPaymentStructure_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentStructure_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPaymentStructure_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaymentStructure_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprPaymentStructure_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPaymentStructure_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPaymentStructure_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprPaymentStructure_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprPaymentStructure.SetViewportLeftColumn(0, 0, 3)
        Me.sprPaymentStructure.SetActiveViewport(0, 0, -1)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Location = New System.Drawing.Point(8, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "F. Y."
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(16, 699)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1449, 2)
        Me.Label3.TabIndex = 89
        '
        'EmployeePayStructureToolTip
        '
        Me.EmployeePayStructureToolTip.BackColor = System.Drawing.Color.Honeydew
        Me.EmployeePayStructureToolTip.ForeColor = System.Drawing.Color.BlueViolet
        '
        'btnCopyDetails
        '
        Me.btnCopyDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopyDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopyDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCopyDetails.Location = New System.Drawing.Point(1219, 12)
        Me.btnCopyDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopyDetails.Name = "btnCopyDetails"
        Me.btnCopyDetails.Size = New System.Drawing.Size(129, 28)
        Me.btnCopyDetails.TabIndex = 95
        Me.btnCopyDetails.Text = "&Copy Pay Details"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.btnCopyDetails, "You  will get the latest figures for all income & deduction heads as per last FY.")
        Me.btnCopyDetails.UseVisualStyleBackColor = True
        '
        'btnTDSComputation
        '
        Me.btnTDSComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTDSComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTDSComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDSComputation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnTDSComputation.Location = New System.Drawing.Point(1228, 12)
        Me.btnTDSComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTDSComputation.Name = "btnTDSComputation"
        Me.btnTDSComputation.Size = New System.Drawing.Size(129, 28)
        Me.btnTDSComputation.TabIndex = 94
        Me.btnTDSComputation.Text = "&TDS Details"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.btnTDSComputation, "Click here to give the TDS Details of all employees.")
        Me.btnTDSComputation.UseVisualStyleBackColor = True
        Me.btnTDSComputation.Visible = False
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(3, 20)
        Me.cboFinancialYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(116, 25)
        Me.cboFinancialYear.TabIndex = 1
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboFinancialYear, "Select F.Y. to view Pay Scale.")
        '
        'cboMonth
        '
        Me.cboMonth.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(123, 20)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(91, 24)
        Me.cboMonth.TabIndex = 97
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboMonth, "Filter  the Pay Scaleaccording to selected Month")
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 250
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(565, 20)
        Me.cboClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(93, 25)
        Me.cboClass.TabIndex = 101
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboClass, "Filter the Pay scale according to selected Class / Level")
        '
        'cboSearchBranch
        '
        Me.cboSearchBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboSearchBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBranch.DropDownWidth = 350
        Me.cboSearchBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboSearchBranch.FormattingEnabled = True
        Me.cboSearchBranch.Location = New System.Drawing.Point(221, 20)
        Me.cboSearchBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchBranch.Name = "cboSearchBranch"
        Me.cboSearchBranch.Size = New System.Drawing.Size(112, 25)
        Me.cboSearchBranch.TabIndex = 100
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboSearchBranch, "Filter the Employees according to selected Branch")
        '
        'chkShowPFEMployees
        '
        Me.chkShowPFEMployees.AutoSize = True
        Me.chkShowPFEMployees.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowPFEMployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPFEMployees.Location = New System.Drawing.Point(1079, 18)
        Me.chkShowPFEMployees.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowPFEMployees.Name = "chkShowPFEMployees"
        Me.chkShowPFEMployees.Size = New System.Drawing.Size(132, 21)
        Me.chkShowPFEMployees.TabIndex = 118
        Me.chkShowPFEMployees.Text = "PF Employee's"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.chkShowPFEMployees, "View the Pay Scale of PF Employees only.")
        Me.chkShowPFEMployees.UseVisualStyleBackColor = True
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblDeductorName.Location = New System.Drawing.Point(3, 11)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(463, 26)
        Me.lblDeductorName.TabIndex = 0
        Me.lblDeductorName.Text = "Label1"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmployeePayStructureToolTip.SetToolTip(Me.lblDeductorName, "Company Name")
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(984, 9)
        Me.lblReadOnly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(86, 18)
        Me.lblReadOnly.TabIndex = 117
        Me.lblReadOnly.Text = "Read Only"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.lblReadOnly, "Pay Scale is Read Only")
        '
        'btnScaleOK
        '
        Me.btnScaleOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnScaleOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScaleOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScaleOK.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnScaleOK.Location = New System.Drawing.Point(489, 95)
        Me.btnScaleOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnScaleOK.Name = "btnScaleOK"
        Me.btnScaleOK.Size = New System.Drawing.Size(93, 32)
        Me.btnScaleOK.TabIndex = 102
        Me.btnScaleOK.Text = "Apply"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.btnScaleOK, "Click here to apply selected Pay Scale to selected Employee" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnScaleOK.UseVisualStyleBackColor = True
        '
        'btnScaleClose
        '
        Me.btnScaleClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnScaleClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScaleClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScaleClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnScaleClose.Location = New System.Drawing.Point(584, 95)
        Me.btnScaleClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnScaleClose.Name = "btnScaleClose"
        Me.btnScaleClose.Size = New System.Drawing.Size(93, 32)
        Me.btnScaleClose.TabIndex = 103
        Me.btnScaleClose.Text = "Close"
        Me.EmployeePayStructureToolTip.SetToolTip(Me.btnScaleClose, "Click here to close Pay Scale Range Option")
        Me.btnScaleClose.UseVisualStyleBackColor = True
        '
        'cboWorkingAt
        '
        Me.cboWorkingAt.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAt.DropDownWidth = 350
        Me.cboWorkingAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAt.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAt.FormattingEnabled = True
        Me.cboWorkingAt.Location = New System.Drawing.Point(336, 20)
        Me.cboWorkingAt.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWorkingAt.Name = "cboWorkingAt"
        Me.cboWorkingAt.Size = New System.Drawing.Size(112, 25)
        Me.cboWorkingAt.TabIndex = 124
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboWorkingAt, "Filter the Employees according to selected Branch")
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 350
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(452, 20)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(112, 25)
        Me.cboDepartment.TabIndex = 126
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboDepartment, "Filter the Employees according to selected Branch")
        '
        'cboPayScalSort
        '
        Me.cboPayScalSort.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboPayScalSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayScalSort.DropDownWidth = 250
        Me.cboPayScalSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayScalSort.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPayScalSort.FormattingEnabled = True
        Me.cboPayScalSort.Location = New System.Drawing.Point(959, 20)
        Me.cboPayScalSort.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPayScalSort.Name = "cboPayScalSort"
        Me.cboPayScalSort.Size = New System.Drawing.Size(116, 25)
        Me.cboPayScalSort.TabIndex = 129
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboPayScalSort, "Filter the Pay scale according to selected Class / Level")
        '
        'cboEmpList
        '
        Me.cboEmpList.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboEmpList.DropDownWidth = 250
        Me.cboEmpList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpList.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboEmpList.FormattingEnabled = True
        Me.cboEmpList.Location = New System.Drawing.Point(753, 20)
        Me.cboEmpList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEmpList.Name = "cboEmpList"
        Me.cboEmpList.Size = New System.Drawing.Size(200, 25)
        Me.cboEmpList.TabIndex = 128
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboEmpList, "Filter the Pay scale according to selected Class / Level")
        '
        'cboPayScaleRange
        '
        Me.cboPayScaleRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboPayScaleRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayScaleRange.DropDownWidth = 250
        Me.cboPayScaleRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayScaleRange.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPayScaleRange.FormattingEnabled = True
        Me.cboPayScaleRange.Location = New System.Drawing.Point(169, 34)
        Me.cboPayScaleRange.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPayScaleRange.Name = "cboPayScaleRange"
        Me.cboPayScaleRange.Size = New System.Drawing.Size(507, 25)
        Me.cboPayScaleRange.TabIndex = 129
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboPayScaleRange, "Filter the Pay scale according to selected Class / Level")
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.DropDownWidth = 250
        Me.cboStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"ALL", "On Contract", "On Dailywages", "On Payroll", "Female Employees", "Male Employees"})
        Me.cboStatus.Location = New System.Drawing.Point(661, 20)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(85, 25)
        Me.cboStatus.TabIndex = 131
        Me.EmployeePayStructureToolTip.SetToolTip(Me.cboStatus, "Filter the Pay scale according to selected Class / Level")
        '
        'sprAmployeeMasterList
        '
        Me.sprAmployeeMasterList.About = "3.0.2004.2005"
        Me.sprAmployeeMasterList.AccessibleDescription = "sprAmployeeMasterList, Sheet1, Row 0, Column 0, "
        Me.sprAmployeeMasterList.BackColor = System.Drawing.Color.White
        Me.sprAmployeeMasterList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAmployeeMasterList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
        Me.sprAmployeeMasterList.ContextMenuStrip = Me.cnxtMnuSpread
        Me.sprAmployeeMasterList.EditModeReplace = True
        Me.sprAmployeeMasterList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAmployeeMasterList.Location = New System.Drawing.Point(0, 52)
        Me.sprAmployeeMasterList.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAmployeeMasterList.MoveActiveOnFocus = False
        Me.sprAmployeeMasterList.Name = "sprAmployeeMasterList"
        Me.sprAmployeeMasterList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAmployeeMasterList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAmployeeMasterList_Sheet1})
        Me.sprAmployeeMasterList.Size = New System.Drawing.Size(1041, 610)
        Me.sprAmployeeMasterList.TabIndex = 76
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAmployeeMasterList.TextTipAppearance = TipAppearance1
        Me.EmployeePayStructureToolTip.SetToolTip(Me.sprAmployeeMasterList, resources.GetString("sprAmployeeMasterList.ToolTip"))
        '
        'sprAmployeeMasterList_Sheet1
        '
        Me.sprAmployeeMasterList_Sheet1.Reset()
        Me.sprAmployeeMasterList_Sheet1.SheetName = "Sheet1"
        Me.sprAmployeeMasterList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAmployeeMasterList_Sheet1.ColumnCount = 4
        Me.sprAmployeeMasterList_Sheet1.RowCount = 50
        Me.sprAmployeeMasterList_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), System.Drawing.Color.Navy, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAmployeeMasterList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Code"
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Branch"
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAmployeeMasterList_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(0).Label = "Employee ID"
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(0).Visible = False
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(1).Label = "Employee Code"
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(1).Width = 131.0!
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(2).Width = 405.0!
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(3).Label = "Branch"
        Me.sprAmployeeMasterList_Sheet1.Columns.Get(3).Width = 192.0!
        Me.sprAmployeeMasterList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprAmployeeMasterList_Sheet1.FrozenColumnCount = 3
        Me.sprAmployeeMasterList_Sheet1.GrayAreaBackColor = System.Drawing.Color.AliceBlue
        Me.sprAmployeeMasterList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.MultiSelect
        Me.sprAmployeeMasterList_Sheet1.PrintInfo.Footer = ""
        Me.sprAmployeeMasterList_Sheet1.PrintInfo.Header = ""
        Me.sprAmployeeMasterList_Sheet1.PrintInfo.JobName = ""
        Me.sprAmployeeMasterList_Sheet1.PrintInfo.Printer = ""
        Me.sprAmployeeMasterList_Sheet1.RowHeader.AutoTextIndex = 0
        CType(Me.sprAmployeeMasterList_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprAmployeeMasterList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprAmployeeMasterList_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAmployeeMasterList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAmployeeMasterList_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAmployeeMasterList_Sheet1.Rows.Get(2).Height = 22.0!
        Me.sprAmployeeMasterList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprAmployeeMasterList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprAmployeeMasterList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.sprAmployeeMasterList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprAmployeeMasterList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAmployeeMasterList_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprAmployeeMasterList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAmployeeMasterList.SetViewportLeftColumn(0, 0, 3)
        Me.sprAmployeeMasterList.SetActiveViewport(0, 0, -1)
        '
        'txtEmpCode
        '
        Me.txtEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCode.Location = New System.Drawing.Point(115, 49)
        Me.txtEmpCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.Size = New System.Drawing.Size(80, 23)
        Me.txtEmpCode.TabIndex = 150
        Me.EmployeePayStructureToolTip.SetToolTip(Me.txtEmpCode, "Enter Employee Code and Press Enter key from Keyboard")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label9.Location = New System.Drawing.Point(564, 1)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 17)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Group"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(224, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 17)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Branch"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label7.Location = New System.Drawing.Point(121, 1)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 17)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Month"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label8.Location = New System.Drawing.Point(753, 2)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 17)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Employee"
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose.Location = New System.Drawing.Point(740, 704)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(93, 32)
        Me.cmdClose.TabIndex = 88
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave.Location = New System.Drawing.Point(645, 704)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(93, 32)
        Me.cmdSave.TabIndex = 87
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lblDeductorName)
        Me.Panel2.Controls.Add(Me.lblReadOnly)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1357, 37)
        Me.Panel2.TabIndex = 114
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(552, 5)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(203, 26)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "TaxPro Enterprize"
        '
        'pnlMiddlepanel
        '
        Me.pnlMiddlepanel.BackColor = System.Drawing.Color.Transparent
        Me.pnlMiddlepanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMiddlepanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMiddlepanel.Controls.Add(Me.cboStatus)
        Me.pnlMiddlepanel.Controls.Add(Me.Label14)
        Me.pnlMiddlepanel.Controls.Add(Me.cboPayScalSort)
        Me.pnlMiddlepanel.Controls.Add(Me.cboEmpList)
        Me.pnlMiddlepanel.Controls.Add(Me.cboDepartment)
        Me.pnlMiddlepanel.Controls.Add(Me.Label13)
        Me.pnlMiddlepanel.Controls.Add(Me.cboWorkingAt)
        Me.pnlMiddlepanel.Controls.Add(Me.Label12)
        Me.pnlMiddlepanel.Controls.Add(Me.Label11)
        Me.pnlMiddlepanel.Controls.Add(Me.lblPayScale)
        Me.pnlMiddlepanel.Controls.Add(Me.Label6)
        Me.pnlMiddlepanel.Controls.Add(Me.Label1)
        Me.pnlMiddlepanel.Controls.Add(Me.chkShowPFEMployees)
        Me.pnlMiddlepanel.Controls.Add(Me.Label51)
        Me.pnlMiddlepanel.Controls.Add(Me.btnCopyDetails)
        Me.pnlMiddlepanel.Controls.Add(Me.btnTDSComputation)
        Me.pnlMiddlepanel.Controls.Add(Me.Label7)
        Me.pnlMiddlepanel.Controls.Add(Me.cboFinancialYear)
        Me.pnlMiddlepanel.Controls.Add(Me.cboMonth)
        Me.pnlMiddlepanel.Controls.Add(Me.Label8)
        Me.pnlMiddlepanel.Controls.Add(Me.Label2)
        Me.pnlMiddlepanel.Controls.Add(Me.cboClass)
        Me.pnlMiddlepanel.Controls.Add(Me.Label9)
        Me.pnlMiddlepanel.Controls.Add(Me.cboSearchBranch)
        Me.pnlMiddlepanel.Controls.Add(Me.Label5)
        Me.pnlMiddlepanel.Location = New System.Drawing.Point(4, 78)
        Me.pnlMiddlepanel.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMiddlepanel.Name = "pnlMiddlepanel"
        Me.pnlMiddlepanel.Size = New System.Drawing.Size(1351, 50)
        Me.pnlMiddlepanel.TabIndex = 115
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label14.Location = New System.Drawing.Point(663, 2)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 17)
        Me.Label14.TabIndex = 130
        Me.Label14.Text = "Status"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label13.Location = New System.Drawing.Point(452, 1)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 17)
        Me.Label13.TabIndex = 127
        Me.Label13.Text = "Department"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label12.Location = New System.Drawing.Point(336, 1)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 17)
        Me.Label12.TabIndex = 125
        Me.Label12.Text = "Working At"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Location = New System.Drawing.Point(1076, -2)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1, 53)
        Me.Label11.TabIndex = 123
        '
        'lblPayScale
        '
        Me.lblPayScale.AutoSize = True
        Me.lblPayScale.BackColor = System.Drawing.Color.Transparent
        Me.lblPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayScale.ForeColor = System.Drawing.Color.Black
        Me.lblPayScale.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblPayScale.Location = New System.Drawing.Point(957, 2)
        Me.lblPayScale.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPayScale.Name = "lblPayScale"
        Me.lblPayScale.Size = New System.Drawing.Size(80, 17)
        Me.lblPayScale.TabIndex = 121
        Me.lblPayScale.Text = "Pay Scale"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Location = New System.Drawing.Point(955, -1)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1, 53)
        Me.Label6.TabIndex = 120
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(749, -4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 53)
        Me.Label1.TabIndex = 119
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Black
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Location = New System.Drawing.Point(217, -4)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(1, 53)
        Me.Label51.TabIndex = 48
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(472, 46)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(431, 26)
        Me.Label49.TabIndex = 116
        Me.Label49.Text = "Define Pay Scale for all Employees"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpPayScale
        '
        Me.grpPayScale.BackColor = System.Drawing.Color.Transparent
        Me.grpPayScale.Controls.Add(Me.cboPayScaleRange)
        Me.grpPayScale.Controls.Add(Me.btnScaleOK)
        Me.grpPayScale.Controls.Add(Me.btnScaleClose)
        Me.grpPayScale.Controls.Add(Me.lblGrpPayScaleLable)
        Me.grpPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPayScale.Location = New System.Drawing.Point(297, 815)
        Me.grpPayScale.Margin = New System.Windows.Forms.Padding(4)
        Me.grpPayScale.Name = "grpPayScale"
        Me.grpPayScale.Padding = New System.Windows.Forms.Padding(4)
        Me.grpPayScale.Size = New System.Drawing.Size(41, 42)
        Me.grpPayScale.TabIndex = 118
        Me.grpPayScale.TabStop = False
        Me.grpPayScale.Text = "Select Pay Scale Range"
        Me.grpPayScale.Visible = False
        '
        'lblGrpPayScaleLable
        '
        Me.lblGrpPayScaleLable.AutoSize = True
        Me.lblGrpPayScaleLable.Location = New System.Drawing.Point(17, 36)
        Me.lblGrpPayScaleLable.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGrpPayScaleLable.Name = "lblGrpPayScaleLable"
        Me.lblGrpPayScaleLable.Size = New System.Drawing.Size(121, 18)
        Me.lblGrpPayScaleLable.TabIndex = 0
        Me.lblGrpPayScaleLable.Text = "Pay Scale Range"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(4, 645)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1084, 51)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'grpAddEmployees
        '
        Me.grpAddEmployees.BackColor = System.Drawing.Color.Transparent
        Me.grpAddEmployees.Controls.Add(Me.Label4)
        Me.grpAddEmployees.Controls.Add(Me.btnAdd)
        Me.grpAddEmployees.Controls.Add(Me.btnCloseEmployee)
        Me.grpAddEmployees.Controls.Add(Me.sprAmployeeMasterList)
        Me.grpAddEmployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddEmployees.Location = New System.Drawing.Point(1005, 46)
        Me.grpAddEmployees.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddEmployees.Name = "grpAddEmployees"
        Me.grpAddEmployees.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddEmployees.Size = New System.Drawing.Size(79, 30)
        Me.grpAddEmployees.TabIndex = 120
        Me.grpAddEmployees.TabStop = False
        Me.grpAddEmployees.Text = "ADD Employee(s)"
        Me.grpAddEmployees.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(4, 27)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(608, 17)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Note : Select the Employee(s) and Click on 'ADD' button to add in Pay Scale Sheet" & _
            ""
        '
        'btnAdd
        '
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAdd.Location = New System.Drawing.Point(428, 670)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(93, 32)
        Me.btnAdd.TabIndex = 89
        Me.btnAdd.Text = "&OK"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCloseEmployee
        '
        Me.btnCloseEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseEmployee.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseEmployee.Location = New System.Drawing.Point(523, 670)
        Me.btnCloseEmployee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseEmployee.Name = "btnCloseEmployee"
        Me.btnCloseEmployee.Size = New System.Drawing.Size(93, 32)
        Me.btnCloseEmployee.TabIndex = 90
        Me.btnCloseEmployee.Text = "&Close"
        Me.btnCloseEmployee.UseVisualStyleBackColor = True
        '
        'grpProgBarload
        '
        Me.grpProgBarload.BackColor = System.Drawing.Color.Transparent
        Me.grpProgBarload.Controls.Add(Me.lblPercent)
        Me.grpProgBarload.Controls.Add(Me.Label36)
        Me.grpProgBarload.Controls.Add(Me.ProgressBarl)
        Me.grpProgBarload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpProgBarload.Location = New System.Drawing.Point(236, 15)
        Me.grpProgBarload.Margin = New System.Windows.Forms.Padding(4)
        Me.grpProgBarload.Name = "grpProgBarload"
        Me.grpProgBarload.Padding = New System.Windows.Forms.Padding(4)
        Me.grpProgBarload.Size = New System.Drawing.Size(287, 60)
        Me.grpProgBarload.TabIndex = 143
        Me.grpProgBarload.TabStop = False
        Me.grpProgBarload.Visible = False
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.ForeColor = System.Drawing.Color.Blue
        Me.lblPercent.Location = New System.Drawing.Point(131, 41)
        Me.lblPercent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(17, 17)
        Me.lblPercent.TabIndex = 133
        Me.lblPercent.Text = "1"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(5, 15)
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
        Me.ProgressBarl.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBarl.Name = "ProgressBarl"
        Me.ProgressBarl.Size = New System.Drawing.Size(176, 26)
        Me.ProgressBarl.Step = 1
        Me.ProgressBarl.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBarl.TabIndex = 131
        '
        'grpIncrementLetter
        '
        Me.grpIncrementLetter.Controls.Add(Me.cboFontFamily)
        Me.grpIncrementLetter.Controls.Add(Me.txtFontSize)
        Me.grpIncrementLetter.Controls.Add(Me.Label17)
        Me.grpIncrementLetter.Controls.Add(Me.Label10)
        Me.grpIncrementLetter.Controls.Add(Me.Button1)
        Me.grpIncrementLetter.Controls.Add(Me.btnSaveSetting)
        Me.grpIncrementLetter.Controls.Add(Me.btnPrintLetter)
        Me.grpIncrementLetter.Controls.Add(Me.btnCloseLetter)
        Me.grpIncrementLetter.Controls.Add(Me.sprIncrementLetter)
        Me.grpIncrementLetter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIncrementLetter.Location = New System.Drawing.Point(267, 49)
        Me.grpIncrementLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.grpIncrementLetter.Name = "grpIncrementLetter"
        Me.grpIncrementLetter.Padding = New System.Windows.Forms.Padding(4)
        Me.grpIncrementLetter.Size = New System.Drawing.Size(916, 602)
        Me.grpIncrementLetter.TabIndex = 144
        Me.grpIncrementLetter.TabStop = False
        Me.grpIncrementLetter.Text = "Increment Letter"
        Me.grpIncrementLetter.Visible = False
        '
        'cboFontFamily
        '
        Me.cboFontFamily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontFamily.DropDownWidth = 300
        Me.cboFontFamily.FormattingEnabled = True
        Me.cboFontFamily.Location = New System.Drawing.Point(106, 20)
        Me.cboFontFamily.Name = "cboFontFamily"
        Me.cboFontFamily.Size = New System.Drawing.Size(203, 25)
        Me.cboFontFamily.TabIndex = 8
        '
        'txtFontSize
        '
        Me.txtFontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFontSize.Location = New System.Drawing.Point(415, 18)
        Me.txtFontSize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(35, 23)
        Me.txtFontSize.TabIndex = 7
        Me.txtFontSize.Text = "8"
        Me.txtFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(323, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 17)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Font Size :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 17)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Font Name :"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(610, 9)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(153, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Delete Setting"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSaveSetting
        '
        Me.btnSaveSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveSetting.Location = New System.Drawing.Point(768, 10)
        Me.btnSaveSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveSetting.Name = "btnSaveSetting"
        Me.btnSaveSetting.Size = New System.Drawing.Size(144, 30)
        Me.btnSaveSetting.TabIndex = 3
        Me.btnSaveSetting.Text = "Save Setting"
        Me.btnSaveSetting.UseVisualStyleBackColor = True
        '
        'btnPrintLetter
        '
        Me.btnPrintLetter.Location = New System.Drawing.Point(474, 10)
        Me.btnPrintLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrintLetter.Name = "btnPrintLetter"
        Me.btnPrintLetter.Size = New System.Drawing.Size(128, 30)
        Me.btnPrintLetter.TabIndex = 2
        Me.btnPrintLetter.Text = "PrintLetter"
        Me.btnPrintLetter.UseVisualStyleBackColor = True
        Me.btnPrintLetter.Visible = False
        '
        'btnCloseLetter
        '
        Me.btnCloseLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseLetter.Location = New System.Drawing.Point(941, 9)
        Me.btnCloseLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseLetter.Name = "btnCloseLetter"
        Me.btnCloseLetter.Size = New System.Drawing.Size(113, 30)
        Me.btnCloseLetter.TabIndex = 1
        Me.btnCloseLetter.Text = "Close"
        Me.btnCloseLetter.UseVisualStyleBackColor = True
        '
        'sprIncrementLetter
        '
        Me.sprIncrementLetter.About = "3.0.2004.2005"
        Me.sprIncrementLetter.AccessibleDescription = "sprIncrementLetter, Sheet1, Row 0, Column 0, "
        Me.sprIncrementLetter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprIncrementLetter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.sprIncrementLetter.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprIncrementLetter.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter.Location = New System.Drawing.Point(56, 50)
        Me.sprIncrementLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.sprIncrementLetter.Name = "sprIncrementLetter"
        Me.sprIncrementLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprIncrementLetter.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIncrementLetter_Sheet1})
        Me.sprIncrementLetter.Size = New System.Drawing.Size(1031, 778)
        Me.sprIncrementLetter.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprIncrementLetter.TextTipAppearance = TipAppearance2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHideRow, Me.mnuShowHiddenRow, Me.mnuBrowseLogo, Me.mnuLoadDefaultPayslip})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(281, 100)
        '
        'mnuHideRow
        '
        Me.mnuHideRow.Name = "mnuHideRow"
        Me.mnuHideRow.Size = New System.Drawing.Size(280, 24)
        Me.mnuHideRow.Text = "Hide Row"
        '
        'mnuShowHiddenRow
        '
        Me.mnuShowHiddenRow.Name = "mnuShowHiddenRow"
        Me.mnuShowHiddenRow.Size = New System.Drawing.Size(280, 24)
        Me.mnuShowHiddenRow.Text = "Show All Hidden Row"
        '
        'mnuBrowseLogo
        '
        Me.mnuBrowseLogo.Name = "mnuBrowseLogo"
        Me.mnuBrowseLogo.Size = New System.Drawing.Size(280, 24)
        Me.mnuBrowseLogo.Text = "Browse Logo"
        '
        'mnuLoadDefaultPayslip
        '
        Me.mnuLoadDefaultPayslip.Name = "mnuLoadDefaultPayslip"
        Me.mnuLoadDefaultPayslip.Size = New System.Drawing.Size(280, 24)
        Me.mnuLoadDefaultPayslip.Text = "Load Default  Increment Letter"
        '
        'sprIncrementLetter_Sheet1
        '
        Me.sprIncrementLetter_Sheet1.Reset()
        Me.sprIncrementLetter_Sheet1.SheetName = "Sheet1"
        Me.sprIncrementLetter_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprIncrementLetter_Sheet1.ColumnCount = 6
        Me.sprIncrementLetter_Sheet1.RowCount = 13
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).Border = LineBorder6
        ImageCellType1.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).CellType = ImageCellType1
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).ColumnSpan = 6
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).Locked = False
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).Tag = "Update"
        Me.sprIncrementLetter_Sheet1.Cells.Get(0, 0).Value = resources.GetObject("resource.Value")
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).Border = LineBorder7
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).ColumnSpan = 6
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).Locked = False
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).Tag = "1"
        Me.sprIncrementLetter_Sheet1.Cells.Get(1, 0).Value = "Group of Organization Name"
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).Border = LineBorder8
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).ColumnSpan = 6
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).Locked = False
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).Tag = "1"
        Me.sprIncrementLetter_Sheet1.Cells.Get(2, 0).Value = "Organization Name"
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).Border = LineBorder9
        TextCellType2.WordWrap = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).CellType = TextCellType2
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).ColumnSpan = 6
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!)
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).Locked = False
        Me.sprIncrementLetter_Sheet1.Cells.Get(3, 0).Value = "Organization Address"
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 0).RowSpan = 9
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 1).Locked = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 1).Value = "Mr./Ms."
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 2).CellType = TextCellType3
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 2).ColumnSpan = 2
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 4).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 4).Value = "Date:"
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(4, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 1).Value = "Employee No."
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 2).CellType = TextCellType4
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 2).ColumnSpan = 2
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 2).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 4).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 4).Locked = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 4).Value = "Increment w.e.f."
        Me.sprIncrementLetter_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).ColumnSpan = 5
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).Locked = False
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).Value = "INCREMENT LETTER"
        Me.sprIncrementLetter_Sheet1.Cells.Get(6, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(7, 1).Value = "Dear Mr. / Ms."
        Me.sprIncrementLetter_Sheet1.Cells.Get(7, 2).ColumnSpan = 4
        Me.sprIncrementLetter_Sheet1.Cells.Get(7, 2).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextCellType5.MaxLength = 100000
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(8, 1).CellType = TextCellType5
        Me.sprIncrementLetter_Sheet1.Cells.Get(8, 1).ColumnSpan = 5
        Me.sprIncrementLetter_Sheet1.Cells.Get(8, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(8, 1).Value = resources.GetString("resource.Value1")
        Me.sprIncrementLetter_Sheet1.Cells.Get(8, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 1).Border = LineBorder1
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 1).ColumnSpan = 3
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 1).Value = "Particulars"
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 2).Border = LineBorder2
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 3).Border = LineBorder3
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 4).Border = LineBorder4
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 4).ColumnSpan = 2
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 4).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 4).Value = "Amount"
        Me.sprIncrementLetter_Sheet1.Cells.Get(9, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 1).Border = LineBorder5
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 1).ColumnSpan = 3
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 2).Border = LineBorder10
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 3).Border = LineBorder11
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 4).Border = LineBorder17
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 4).ColumnSpan = 2
        Me.sprIncrementLetter_Sheet1.Cells.Get(10, 4).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextCellType10.MaxLength = 0
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(11, 1).CellType = TextCellType10
        Me.sprIncrementLetter_Sheet1.Cells.Get(11, 1).ColumnSpan = 5
        Me.sprIncrementLetter_Sheet1.Cells.Get(11, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(11, 1).Value = resources.GetString("resource.Value2")
        Me.sprIncrementLetter_Sheet1.Cells.Get(11, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType11.MaxLength = 0
        TextCellType11.Multiline = True
        TextCellType11.WordWrap = True
        Me.sprIncrementLetter_Sheet1.Cells.Get(12, 1).CellType = TextCellType11
        Me.sprIncrementLetter_Sheet1.Cells.Get(12, 1).ColumnSpan = 5
        Me.sprIncrementLetter_Sheet1.Cells.Get(12, 1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncrementLetter_Sheet1.Cells.Get(12, 1).Value = "For , Bluegate Ledger Co." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Au" & _
            "thorize Signatory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ABC"
        Me.sprIncrementLetter_Sheet1.Columns.Get(0).Locked = True
        Me.sprIncrementLetter_Sheet1.Columns.Get(0).Width = 29.0!
        Me.sprIncrementLetter_Sheet1.Columns.Get(1).Width = 91.0!
        Me.sprIncrementLetter_Sheet1.Columns.Get(2).Width = 176.0!
        Me.sprIncrementLetter_Sheet1.Columns.Get(3).Width = 96.0!
        Me.sprIncrementLetter_Sheet1.Columns.Get(4).Width = 128.0!
        Me.sprIncrementLetter_Sheet1.Columns.Get(5).Width = 157.0!
        Me.sprIncrementLetter_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprIncrementLetter_Sheet1.PrintInfo.Footer = ""
        Me.sprIncrementLetter_Sheet1.PrintInfo.Header = ""
        Me.sprIncrementLetter_Sheet1.PrintInfo.JobName = ""
        Me.sprIncrementLetter_Sheet1.PrintInfo.Printer = ""
        Me.sprIncrementLetter_Sheet1.PrintInfo.ShowBorder = False
        CType(Me.sprIncrementLetter_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(0).Height = 48.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(0).Locked = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(0).Tag = "Update"
        Me.sprIncrementLetter_Sheet1.Rows.Get(1).Height = 16.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(1).Locked = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(2).Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.sprIncrementLetter_Sheet1.Rows.Get(2).Height = 16.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(2).Locked = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(3).Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Bold)
        Me.sprIncrementLetter_Sheet1.Rows.Get(3).Height = 16.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(3).Locked = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(4).Height = 52.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(5).Height = 24.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIncrementLetter_Sheet1.Rows.Get(6).Height = 51.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(6).Locked = False
        Me.sprIncrementLetter_Sheet1.Rows.Get(7).Locked = True
        Me.sprIncrementLetter_Sheet1.Rows.Get(8).Height = 92.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(9).Locked = True
        Me.sprIncrementLetter_Sheet1.Rows.Get(10).Locked = True
        Me.sprIncrementLetter_Sheet1.Rows.Get(11).Height = 250.0!
        Me.sprIncrementLetter_Sheet1.Rows.Get(12).Height = 155.0!
        Me.sprIncrementLetter_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprIncrementLetter_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblEmpCode
        '
        Me.lblEmpCode.AutoSize = True
        Me.lblEmpCode.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpCode.ForeColor = System.Drawing.Color.Black
        Me.lblEmpCode.Location = New System.Drawing.Point(4, 52)
        Me.lblEmpCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpCode.Name = "lblEmpCode"
        Me.lblEmpCode.Size = New System.Drawing.Size(92, 18)
        Me.lblEmpCode.TabIndex = 149
        Me.lblEmpCode.Text = "Emp. Code"
        '
        'btnViewPayscaleLogHistory
        '
        Me.btnViewPayscaleLogHistory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewPayscaleLogHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewPayscaleLogHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPayscaleLogHistory.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnViewPayscaleLogHistory.Location = New System.Drawing.Point(421, 704)
        Me.btnViewPayscaleLogHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewPayscaleLogHistory.Name = "btnViewPayscaleLogHistory"
        Me.btnViewPayscaleLogHistory.Size = New System.Drawing.Size(216, 32)
        Me.btnViewPayscaleLogHistory.TabIndex = 151
        Me.btnViewPayscaleLogHistory.Text = "&View Payscale Change Log"
        Me.btnViewPayscaleLogHistory.UseVisualStyleBackColor = True
        Me.btnViewPayscaleLogHistory.Visible = False
        '
        'grpLogHistory
        '
        Me.grpLogHistory.Controls.Add(Me.btnCloseHistory)
        Me.grpLogHistory.Controls.Add(Me.sprLog)
        Me.grpLogHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLogHistory.ForeColor = System.Drawing.Color.Maroon
        Me.grpLogHistory.Location = New System.Drawing.Point(0, 801)
        Me.grpLogHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.grpLogHistory.Name = "grpLogHistory"
        Me.grpLogHistory.Padding = New System.Windows.Forms.Padding(4)
        Me.grpLogHistory.Size = New System.Drawing.Size(39, 55)
        Me.grpLogHistory.TabIndex = 152
        Me.grpLogHistory.TabStop = False
        Me.grpLogHistory.Text = "Payscale Change / Modified Log History"
        Me.grpLogHistory.Visible = False
        '
        'btnCloseHistory
        '
        Me.btnCloseHistory.Location = New System.Drawing.Point(564, 610)
        Me.btnCloseHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseHistory.Name = "btnCloseHistory"
        Me.btnCloseHistory.Size = New System.Drawing.Size(137, 28)
        Me.btnCloseHistory.TabIndex = 1
        Me.btnCloseHistory.Text = "Close"
        Me.btnCloseHistory.UseVisualStyleBackColor = True
        '
        'sprLog
        '
        Me.sprLog.About = "3.0.2004.2005"
        Me.sprLog.AccessibleDescription = "sprLog, Sheet1, Row 0, Column 0, "
        Me.sprLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprLog.EditModeReplace = True
        Me.sprLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLog.Location = New System.Drawing.Point(11, 28)
        Me.sprLog.Margin = New System.Windows.Forms.Padding(4)
        Me.sprLog.Name = "sprLog"
        Me.sprLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLog.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLog_Sheet1})
        Me.sprLog.Size = New System.Drawing.Size(1299, 548)
        Me.sprLog.TabIndex = 0
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLog.TextTipAppearance = TipAppearance4
        Me.sprLog.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprLog_Sheet1
        '
        Me.sprLog_Sheet1.Reset()
        Me.sprLog_Sheet1.SheetName = "Sheet1"
        Me.sprLog_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprLog_Sheet1.ColumnCount = 7
        Me.sprLog_Sheet1.RowCount = 10
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Code"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total Salary ( Modified / Changed)"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Modified / Changed By"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Modified Changed On"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Remark"
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLog_Sheet1.ColumnHeader.Rows.Get(0).Height = 51.0!
        Me.sprLog_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprLog_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.sprLog_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprLog_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprLog_Sheet1.Columns.Get(1).CellType = TextCellType15
        Me.sprLog_Sheet1.Columns.Get(1).Label = "Employee Code"
        Me.sprLog_Sheet1.Columns.Get(1).Width = 81.0!
        Me.sprLog_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprLog_Sheet1.Columns.Get(2).CellType = TextCellType16
        Me.sprLog_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprLog_Sheet1.Columns.Get(2).Width = 280.0!
        Me.sprLog_Sheet1.Columns.Get(3).AllowAutoFilter = True
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 999999999999.99R
        NumberCellType1.MinimumValue = -999999999999.99R
        Me.sprLog_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprLog_Sheet1.Columns.Get(3).Label = "Total Salary ( Modified / Changed)"
        Me.sprLog_Sheet1.Columns.Get(3).Width = 91.0!
        Me.sprLog_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprLog_Sheet1.Columns.Get(4).CellType = TextCellType17
        Me.sprLog_Sheet1.Columns.Get(4).Label = "Modified / Changed By"
        Me.sprLog_Sheet1.Columns.Get(4).Width = 104.0!
        Me.sprLog_Sheet1.Columns.Get(5).AllowAutoFilter = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2018, 3, 29, 12, 33, 57, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2018, 3, 29, 12, 33, 57, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy hh:mm:ss"
        Me.sprLog_Sheet1.Columns.Get(5).CellType = DateTimeCellType1
        Me.sprLog_Sheet1.Columns.Get(5).Label = "Modified Changed On"
        Me.sprLog_Sheet1.Columns.Get(5).Width = 129.0!
        Me.sprLog_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprLog_Sheet1.Columns.Get(6).CellType = TextCellType18
        Me.sprLog_Sheet1.Columns.Get(6).Label = "Remark"
        Me.sprLog_Sheet1.Columns.Get(6).Width = 165.0!
        Me.sprLog_Sheet1.DataAutoCellTypes = False
        Me.sprLog_Sheet1.DataAutoHeadings = False
        Me.sprLog_Sheet1.DataAutoSizeColumns = False
        Me.sprLog_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprLog_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprLog_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLog_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLog_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLog_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLog_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 37)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(4)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 892)
        Me.Splitter1.TabIndex = 153
        Me.Splitter1.TabStop = False
        '
        'frmEmployeepayStructure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1357, 929)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grpLogHistory)
        Me.Controls.Add(Me.btnViewPayscaleLogHistory)
        Me.Controls.Add(Me.txtEmpCode)
        Me.Controls.Add(Me.lblEmpCode)
        Me.Controls.Add(Me.grpProgBarload)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.grpPayScale)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.pnlMiddlepanel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.sprPaymentStructure)
        Me.Controls.Add(Me.grpAddEmployees)
        Me.Controls.Add(Me.grpIncrementLetter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmployeepayStructure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pay Scale"
        CType(Me.sprPaymentStructure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtMnuSpread.ResumeLayout(False)
        CType(Me.sprPaymentStructure_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAmployeeMasterList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAmployeeMasterList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlMiddlepanel.ResumeLayout(False)
        Me.pnlMiddlepanel.PerformLayout()
        Me.grpPayScale.ResumeLayout(False)
        Me.grpPayScale.PerformLayout()
        Me.grpAddEmployees.ResumeLayout(False)
        Me.grpAddEmployees.PerformLayout()
        Me.grpProgBarload.ResumeLayout(False)
        Me.grpProgBarload.PerformLayout()
        Me.grpIncrementLetter.ResumeLayout(False)
        Me.grpIncrementLetter.PerformLayout()
        CType(Me.sprIncrementLetter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprIncrementLetter_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLogHistory.ResumeLayout(False)
        CType(Me.sprLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLog_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
