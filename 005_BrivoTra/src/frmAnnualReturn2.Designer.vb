Partial Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnnualReturn2))
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder15 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder16 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtAcNoPrefix = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskCurrncyPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskCurrencyPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtGroupCode = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtCodeNo = New System.Windows.Forms.TextBox()
        Me.cboEmployeeList = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtEsttAddr3 = New System.Windows.Forms.TextBox()
        Me.btnFillFromPaymentDetails = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.sprContribution = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprContribution_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtAcN = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblYearRange = New System.Windows.Forms.Label()
        Me.txtCertifiedRs = New System.Windows.Forms.TextBox()
        Me.mskReasonForLeaving = New System.Windows.Forms.TextBox()
        Me.mskLeavingDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtVoluntaryRate = New System.Windows.Forms.TextBox()
        Me.txtStatutoryRate = New System.Windows.Forms.TextBox()
        Me.txtEsttAddr2 = New System.Windows.Forms.TextBox()
        Me.txtEsttAddr1 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBulkMonPayDet = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblOfficeCode = New System.Windows.Forms.Label()
        Me.lblRegionCode = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnCreateReturnFile = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboRegionOffice = New System.Windows.Forms.ComboBox()
        Me.btnCreatedbf = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NumTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.NumLeftMargin = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboEndMonth = New System.Windows.Forms.ComboBox()
        Me.cboStartMonth = New System.Windows.Forms.ComboBox()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.cmdBulkPrint = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Form3ATollTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprContribution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprContribution_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NumTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.txtAcNoPrefix)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.mskCurrncyPeriodTo)
        Me.Panel2.Controls.Add(Me.mskCurrencyPeriodFrom)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 628)
        Me.Panel2.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(476, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(97, 15)
        Me.Label33.TabIndex = 593
        Me.Label33.Text = "PF A/c No. Prefix"
        '
        'txtAcNoPrefix
        '
        Me.txtAcNoPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcNoPrefix.Location = New System.Drawing.Point(581, 4)
        Me.txtAcNoPrefix.Name = "txtAcNoPrefix"
        Me.txtAcNoPrefix.Size = New System.Drawing.Size(127, 20)
        Me.txtAcNoPrefix.TabIndex = 592
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(346, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 15)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "to"
        '
        'mskCurrncyPeriodTo
        '
        Me.mskCurrncyPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCurrncyPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCurrncyPeriodTo.Location = New System.Drawing.Point(365, 4)
        Me.mskCurrncyPeriodTo.Mask = "00/00/0000"
        Me.mskCurrncyPeriodTo.Name = "mskCurrncyPeriodTo"
        Me.mskCurrncyPeriodTo.Size = New System.Drawing.Size(83, 20)
        Me.mskCurrncyPeriodTo.TabIndex = 1
        Me.mskCurrncyPeriodTo.ValidatingType = GetType(Date)
        '
        'mskCurrencyPeriodFrom
        '
        Me.mskCurrencyPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCurrencyPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCurrencyPeriodFrom.Location = New System.Drawing.Point(259, 4)
        Me.mskCurrencyPeriodFrom.Mask = "00/00/0000"
        Me.mskCurrencyPeriodFrom.Name = "mskCurrencyPeriodFrom"
        Me.mskCurrencyPeriodFrom.Size = New System.Drawing.Size(83, 20)
        Me.mskCurrencyPeriodFrom.TabIndex = 0
        Me.mskCurrencyPeriodFrom.ValidatingType = GetType(Date)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtGroupCode)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtCodeNo)
        Me.GroupBox1.Controls.Add(Me.cboEmployeeList)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtEsttAddr3)
        Me.GroupBox1.Controls.Add(Me.btnFillFromPaymentDetails)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.mskVerificationDate)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.sprContribution)
        Me.GroupBox1.Controls.Add(Me.txtAcN)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.lblYearRange)
        Me.GroupBox1.Controls.Add(Me.txtCertifiedRs)
        Me.GroupBox1.Controls.Add(Me.mskReasonForLeaving)
        Me.GroupBox1.Controls.Add(Me.mskLeavingDate)
        Me.GroupBox1.Controls.Add(Me.txtVoluntaryRate)
        Me.GroupBox1.Controls.Add(Me.txtStatutoryRate)
        Me.GroupBox1.Controls.Add(Me.txtEsttAddr2)
        Me.GroupBox1.Controls.Add(Me.txtEsttAddr1)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox1.Controls.Add(Me.txtFatherName)
        Me.GroupBox1.Controls.Add(Me.txtAccountNo)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(638, 925)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtGroupCode
        '
        Me.txtGroupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupCode.ForeColor = System.Drawing.Color.Blue
        Me.txtGroupCode.Location = New System.Drawing.Point(122, 111)
        Me.txtGroupCode.Name = "txtGroupCode"
        Me.txtGroupCode.Size = New System.Drawing.Size(119, 21)
        Me.txtGroupCode.TabIndex = 562
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(28, 115)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 15)
        Me.Label30.TabIndex = 561
        Me.Label30.Text = "Group Code No."
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeNo.ForeColor = System.Drawing.Color.Blue
        Me.txtCodeNo.Location = New System.Drawing.Point(122, 88)
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(120, 21)
        Me.txtCodeNo.TabIndex = 56
        '
        'cboEmployeeList
        '
        Me.cboEmployeeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployeeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeList.FormattingEnabled = True
        Me.cboEmployeeList.Location = New System.Drawing.Point(297, 16)
        Me.cboEmployeeList.Name = "cboEmployeeList"
        Me.cboEmployeeList.Size = New System.Drawing.Size(334, 21)
        Me.cboEmployeeList.TabIndex = 560
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(29, 93)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 15)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "Code No."
        '
        'txtEsttAddr3
        '
        Me.txtEsttAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr3.ForeColor = System.Drawing.Color.Blue
        Me.txtEsttAddr3.Location = New System.Drawing.Point(297, 133)
        Me.txtEsttAddr3.Name = "txtEsttAddr3"
        Me.txtEsttAddr3.Size = New System.Drawing.Size(334, 20)
        Me.txtEsttAddr3.TabIndex = 8
        '
        'btnFillFromPaymentDetails
        '
        Me.btnFillFromPaymentDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromPaymentDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromPaymentDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromPaymentDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromPaymentDetails.Location = New System.Drawing.Point(390, 444)
        Me.btnFillFromPaymentDetails.Name = "btnFillFromPaymentDetails"
        Me.btnFillFromPaymentDetails.Size = New System.Drawing.Size(222, 23)
        Me.btnFillFromPaymentDetails.TabIndex = 53
        Me.btnFillFromPaymentDetails.Text = "Fill From Monthly Payment Details"
        Me.Form3ATollTip.SetToolTip(Me.btnFillFromPaymentDetails, "Fills The Details From Monthly Payment details.")
        Me.btnFillFromPaymentDetails.UseVisualStyleBackColor = True
        Me.btnFillFromPaymentDetails.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(391, 890)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(221, 15)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Signature of Employer with Official Seal"
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerificationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVerificationDate.Location = New System.Drawing.Point(56, 882)
        Me.mskVerificationDate.Mask = "00/00/0000"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(83, 20)
        Me.mskVerificationDate.TabIndex = 16
        Me.mskVerificationDate.ValidatingType = GetType(Date)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 882)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 15)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Dated"
        '
        'sprContribution
        '
        Me.sprContribution.About = "3.0.2004.2005"
        Me.sprContribution.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, APR"
        Me.sprContribution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprContribution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprContribution.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprContribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprContribution.Location = New System.Drawing.Point(6, 469)
        Me.sprContribution.Name = "sprContribution"
        Me.sprContribution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprContribution.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprContribution_Sheet1})
        Me.sprContribution.Size = New System.Drawing.Size(606, 389)
        Me.sprContribution.TabIndex = 15
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprContribution.TextTipAppearance = TipAppearance1
        Me.sprContribution.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteRow, Me.mnuPrintSheet, Me.ExportSheetToolStripMenuItem, Me.mnuCalculator})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 92)
        '
        'mnuDeleteRow
        '
        Me.mnuDeleteRow.Image = CType(resources.GetObject("mnuDeleteRow.Image"), System.Drawing.Image)
        Me.mnuDeleteRow.Name = "mnuDeleteRow"
        Me.mnuDeleteRow.Size = New System.Drawing.Size(169, 22)
        Me.mnuDeleteRow.Text = "Delete Row"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(169, 22)
        Me.mnuPrintSheet.Text = "Preview/Print Sheet"
        '
        'ExportSheetToolStripMenuItem
        '
        Me.ExportSheetToolStripMenuItem.Name = "ExportSheetToolStripMenuItem"
        Me.ExportSheetToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExportSheetToolStripMenuItem.Text = "Export Sheet"
        '
        'mnuCalculator
        '
        Me.mnuCalculator.Image = CType(resources.GetObject("mnuCalculator.Image"), System.Drawing.Image)
        Me.mnuCalculator.Name = "mnuCalculator"
        Me.mnuCalculator.Size = New System.Drawing.Size(169, 22)
        Me.mnuCalculator.Text = "Calculator"
        '
        'sprContribution_Sheet1
        '
        Me.sprContribution_Sheet1.Reset()
        Me.sprContribution_Sheet1.SheetName = "Sheet1"
        Me.sprContribution_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprContribution_Sheet1.ColumnCount = 8
        Me.sprContribution_Sheet1.ColumnHeader.RowCount = 4
        Me.sprContribution_Sheet1.RowCount = 13
        Me.sprContribution_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(0, 0).Value = "APR"
        Me.sprContribution_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(1, 0).Value = "MAY"
        Me.sprContribution_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(2, 0).Value = "JUN"
        Me.sprContribution_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(3, 0).Value = "JUL"
        Me.sprContribution_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(4, 0).Value = "AUG"
        Me.sprContribution_Sheet1.Cells.Get(5, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(5, 0).Value = "SEP"
        Me.sprContribution_Sheet1.Cells.Get(6, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(6, 0).Value = "OCT"
        Me.sprContribution_Sheet1.Cells.Get(7, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(7, 0).Value = "NOV"
        Me.sprContribution_Sheet1.Cells.Get(8, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(8, 0).Value = "DEC"
        Me.sprContribution_Sheet1.Cells.Get(9, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(9, 0).Value = "JAN"
        Me.sprContribution_Sheet1.Cells.Get(10, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(10, 0).Value = "FEB"
        Me.sprContribution_Sheet1.Cells.Get(11, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(11, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(11, 0).Value = "MAR"
        Me.sprContribution_Sheet1.Cells.Get(12, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.Cells.Get(12, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprContribution_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContribution_Sheet1.Cells.Get(12, 0).Value = "Total"
        Me.sprContribution_Sheet1.Cells.Get(12, 1).Border = ComplexBorder10
        Me.sprContribution_Sheet1.Cells.Get(12, 2).Border = ComplexBorder11
        Me.sprContribution_Sheet1.Cells.Get(12, 3).Border = ComplexBorder12
        Me.sprContribution_Sheet1.Cells.Get(12, 4).Border = ComplexBorder13
        Me.sprContribution_Sheet1.Cells.Get(12, 5).Border = ComplexBorder14
        Me.sprContribution_Sheet1.Cells.Get(12, 6).Border = ComplexBorder15
        Me.sprContribution_Sheet1.Cells.Get(12, 7).Border = ComplexBorder16
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 7
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Contribution"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 1).ColumnSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Worker's Share"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 3).ColumnSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Employer's Share"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Ref. of Adv."
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "No. of days/Period of non-contributing Service (if any)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 7).RowSpan = 2
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Remarks"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "Amount of wages"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "E.P.F"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "EPF difference between 10% , 12% & 8.13 % (if any)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Pension Fund Contribution"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 0).Value = "(1)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 1).Value = "(2)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 2).Value = "(3)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 3).Value = "(4a)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 4).Value = "(4b)"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 5).Value = "5"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 6).Value = "6"
        Me.sprContribution_Sheet1.ColumnHeader.Cells.Get(3, 7).Value = "7"
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprContribution_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
        Me.sprContribution_Sheet1.ColumnHeader.Rows.Get(2).Height = 62.0!
        Me.sprContribution_Sheet1.Columns.Get(0).Label = "(1)"
        Me.sprContribution_Sheet1.Columns.Get(0).Locked = True
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(1).CellType = NumberCellType7
        Me.sprContribution_Sheet1.Columns.Get(1).Label = "(2)"
        Me.sprContribution_Sheet1.Columns.Get(1).Width = 64.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(2).CellType = NumberCellType8
        Me.sprContribution_Sheet1.Columns.Get(2).Label = "(3)"
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(3).CellType = NumberCellType9
        Me.sprContribution_Sheet1.Columns.Get(3).Label = "(4a)"
        Me.sprContribution_Sheet1.Columns.Get(3).Width = 81.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(4).CellType = NumberCellType10
        Me.sprContribution_Sheet1.Columns.Get(4).Label = "(4b)"
        Me.sprContribution_Sheet1.Columns.Get(4).Width = 67.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(5).CellType = NumberCellType11
        Me.sprContribution_Sheet1.Columns.Get(5).Label = "5"
        Me.sprContribution_Sheet1.Columns.Get(5).Width = 56.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MinimumValue = 0.0R
        Me.sprContribution_Sheet1.Columns.Get(6).CellType = NumberCellType12
        Me.sprContribution_Sheet1.Columns.Get(6).Label = "6"
        Me.sprContribution_Sheet1.Columns.Get(6).Width = 85.0!
        Me.sprContribution_Sheet1.Columns.Get(7).CellType = TextCellType4
        Me.sprContribution_Sheet1.Columns.Get(7).Label = "7"
        Me.sprContribution_Sheet1.Columns.Get(7).Width = 95.0!
        Me.sprContribution_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprContribution_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprContribution_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprContribution_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprContribution_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtAcN
        '
        Me.txtAcN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAcN.Location = New System.Drawing.Point(210, 445)
        Me.txtAcN.Name = "txtAcN"
        Me.txtAcN.Size = New System.Drawing.Size(131, 21)
        Me.txtAcN.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(158, 446)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 15)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "A/c. No. "
        '
        'lblYearRange
        '
        Me.lblYearRange.AutoSize = True
        Me.lblYearRange.BackColor = System.Drawing.Color.Transparent
        Me.lblYearRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYearRange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblYearRange.Location = New System.Drawing.Point(3, 445)
        Me.lblYearRange.Name = "lblYearRange"
        Me.lblYearRange.Size = New System.Drawing.Size(176, 15)
        Me.lblYearRange.TabIndex = 24
        Me.lblYearRange.Text = "(a) Date of leaving Service"
        '
        'txtCertifiedRs
        '
        Me.txtCertifiedRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertifiedRs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertifiedRs.Location = New System.Drawing.Point(497, 324)
        Me.txtCertifiedRs.Name = "txtCertifiedRs"
        Me.txtCertifiedRs.Size = New System.Drawing.Size(134, 21)
        Me.txtCertifiedRs.TabIndex = 13
        Me.txtCertifiedRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mskReasonForLeaving
        '
        Me.mskReasonForLeaving.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskReasonForLeaving.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskReasonForLeaving.Location = New System.Drawing.Point(210, 293)
        Me.mskReasonForLeaving.Multiline = True
        Me.mskReasonForLeaving.Name = "mskReasonForLeaving"
        Me.mskReasonForLeaving.Size = New System.Drawing.Size(421, 29)
        Me.mskReasonForLeaving.TabIndex = 12
        '
        'mskLeavingDate
        '
        Me.mskLeavingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskLeavingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskLeavingDate.Location = New System.Drawing.Point(210, 267)
        Me.mskLeavingDate.Mask = "00/00/0000"
        Me.mskLeavingDate.Name = "mskLeavingDate"
        Me.mskLeavingDate.Size = New System.Drawing.Size(83, 21)
        Me.mskLeavingDate.TabIndex = 11
        Me.mskLeavingDate.ValidatingType = GetType(Date)
        '
        'txtVoluntaryRate
        '
        Me.txtVoluntaryRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoluntaryRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoluntaryRate.Location = New System.Drawing.Point(324, 189)
        Me.txtVoluntaryRate.Name = "txtVoluntaryRate"
        Me.txtVoluntaryRate.Size = New System.Drawing.Size(141, 21)
        Me.txtVoluntaryRate.TabIndex = 10
        '
        'txtStatutoryRate
        '
        Me.txtStatutoryRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatutoryRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatutoryRate.Location = New System.Drawing.Point(324, 166)
        Me.txtStatutoryRate.Name = "txtStatutoryRate"
        Me.txtStatutoryRate.Size = New System.Drawing.Size(141, 21)
        Me.txtStatutoryRate.TabIndex = 9
        '
        'txtEsttAddr2
        '
        Me.txtEsttAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr2.ForeColor = System.Drawing.Color.Blue
        Me.txtEsttAddr2.Location = New System.Drawing.Point(297, 110)
        Me.txtEsttAddr2.Name = "txtEsttAddr2"
        Me.txtEsttAddr2.Size = New System.Drawing.Size(334, 20)
        Me.txtEsttAddr2.TabIndex = 7
        '
        'txtEsttAddr1
        '
        Me.txtEsttAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr1.ForeColor = System.Drawing.Color.Blue
        Me.txtEsttAddr1.Location = New System.Drawing.Point(297, 88)
        Me.txtEsttAddr1.Name = "txtEsttAddr1"
        Me.txtEsttAddr1.Size = New System.Drawing.Size(334, 20)
        Me.txtEsttAddr1.TabIndex = 6
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.ForeColor = System.Drawing.Color.Blue
        Me.txtEstablishmentName.Location = New System.Drawing.Point(297, 66)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(334, 20)
        Me.txtEstablishmentName.TabIndex = 5
        '
        'txtFatherName
        '
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherName.Location = New System.Drawing.Point(297, 40)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(334, 21)
        Me.txtFatherName.TabIndex = 4
        '
        'txtAccountNo
        '
        Me.txtAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNo.Location = New System.Drawing.Point(97, 16)
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(73, 21)
        Me.txtAccountNo.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(64, 379)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(549, 45)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(14, 379)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "NOTE :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 327)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(585, 45)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 293)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "(b) Reason for leaving Service"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 267)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "(a) Date of leaving Service"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 214)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(586, 45)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(312, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "6. Voluntary higher rate of employee's contribution, if any"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(253, 15)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "5. Statutory rate of the Factory / Establishment"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(287, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "4. Name and Address of the Factory / Establishment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "3. Father's / Husband's Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(179, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "2. Name / Surname"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "1. Account No."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Contribution card for the currency period from "
        '
        'btnBulkMonPayDet
        '
        Me.btnBulkMonPayDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBulkMonPayDet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkMonPayDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBulkMonPayDet.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnBulkMonPayDet.Location = New System.Drawing.Point(603, 54)
        Me.btnBulkMonPayDet.Name = "btnBulkMonPayDet"
        Me.btnBulkMonPayDet.Size = New System.Drawing.Size(344, 27)
        Me.btnBulkMonPayDet.TabIndex = 55
        Me.btnBulkMonPayDet.Text = "Bulk &Fill From Monthly Payment Details For All Employee"
        Me.btnBulkMonPayDet.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblOfficeCode)
        Me.Panel3.Controls.Add(Me.lblRegionCode)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.cboState)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.btnCreateReturnFile)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.cboRegionOffice)
        Me.Panel3.Controls.Add(Me.btnCreatedbf)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.NumTopMargin)
        Me.Panel3.Controls.Add(Me.NumLeftMargin)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.cboEndMonth)
        Me.Panel3.Controls.Add(Me.cboStartMonth)
        Me.Panel3.Controls.Add(Me.btnBulkMonPayDet)
        Me.Panel3.Controls.Add(Me.cboFinancialYear)
        Me.Panel3.Controls.Add(Me.cmdBulkPrint)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.btnDelete)
        Me.Panel3.Controls.Add(Me.btnClose)
        Me.Panel3.Controls.Add(Me.btnPrint)
        Me.Panel3.Controls.Add(Me.btnPreview)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 27)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1016, 86)
        Me.Panel3.TabIndex = 2
        '
        'lblOfficeCode
        '
        Me.lblOfficeCode.AutoSize = True
        Me.lblOfficeCode.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficeCode.ForeColor = System.Drawing.Color.Black
        Me.lblOfficeCode.Location = New System.Drawing.Point(519, 59)
        Me.lblOfficeCode.Name = "lblOfficeCode"
        Me.lblOfficeCode.Size = New System.Drawing.Size(22, 15)
        Me.lblOfficeCode.TabIndex = 591
        Me.lblOfficeCode.Text = "Off"
        '
        'lblRegionCode
        '
        Me.lblRegionCode.AutoSize = True
        Me.lblRegionCode.BackColor = System.Drawing.Color.Transparent
        Me.lblRegionCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegionCode.ForeColor = System.Drawing.Color.Black
        Me.lblRegionCode.Location = New System.Drawing.Point(425, 59)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(23, 15)
        Me.lblRegionCode.TabIndex = 590
        Me.lblRegionCode.Text = "Re"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(447, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 15)
        Me.Label32.TabIndex = 589
        Me.Label32.Text = "Office Code:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(345, 59)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(82, 15)
        Me.Label31.TabIndex = 588
        Me.Label31.Text = "Region Code:"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.ForeColor = System.Drawing.Color.Black
        Me.cboState.FormattingEnabled = True
        Me.cboState.Location = New System.Drawing.Point(80, 31)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(124, 21)
        Me.cboState.TabIndex = 587
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(-1, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 15)
        Me.Label28.TabIndex = 586
        Me.Label28.Text = "State"
        '
        'btnCreateReturnFile
        '
        Me.btnCreateReturnFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateReturnFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateReturnFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateReturnFile.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCreateReturnFile.Location = New System.Drawing.Point(839, 28)
        Me.btnCreateReturnFile.Name = "btnCreateReturnFile"
        Me.btnCreateReturnFile.Size = New System.Drawing.Size(108, 23)
        Me.btnCreateReturnFile.TabIndex = 585
        Me.btnCreateReturnFile.Text = "Create eReturn File "
        Me.Form3ATollTip.SetToolTip(Me.btnCreateReturnFile, "Create dbf File for Form3A")
        Me.btnCreateReturnFile.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(-1, 58)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 15)
        Me.Label27.TabIndex = 584
        Me.Label27.Text = "Region Office"
        '
        'cboRegionOffice
        '
        Me.cboRegionOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegionOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegionOffice.ForeColor = System.Drawing.Color.Black
        Me.cboRegionOffice.FormattingEnabled = True
        Me.cboRegionOffice.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboRegionOffice.Location = New System.Drawing.Point(80, 57)
        Me.cboRegionOffice.Name = "cboRegionOffice"
        Me.cboRegionOffice.Size = New System.Drawing.Size(124, 21)
        Me.cboRegionOffice.TabIndex = 583
        '
        'btnCreatedbf
        '
        Me.btnCreatedbf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreatedbf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreatedbf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreatedbf.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCreatedbf.Location = New System.Drawing.Point(839, 2)
        Me.btnCreatedbf.Name = "btnCreatedbf"
        Me.btnCreatedbf.Size = New System.Drawing.Size(108, 23)
        Me.btnCreatedbf.TabIndex = 558
        Me.btnCreatedbf.Text = "C&reate File"
        Me.Form3ATollTip.SetToolTip(Me.btnCreatedbf, "Create dbf File for Form3A")
        Me.btnCreatedbf.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(561, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 15)
        Me.Label26.TabIndex = 569
        Me.Label26.Text = "mm"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(411, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 15)
        Me.Label25.TabIndex = 568
        Me.Label25.Text = "mm"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(446, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 15)
        Me.Label24.TabIndex = 567
        Me.Label24.Text = "Top Margin"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(298, 2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 15)
        Me.Label22.TabIndex = 566
        Me.Label22.Text = "Left Margin"
        '
        'NumTopMargin
        '
        Me.NumTopMargin.Location = New System.Drawing.Point(521, 1)
        Me.NumTopMargin.Name = "NumTopMargin"
        Me.NumTopMargin.Size = New System.Drawing.Size(39, 20)
        Me.NumTopMargin.TabIndex = 565
        '
        'NumLeftMargin
        '
        Me.NumLeftMargin.Location = New System.Drawing.Point(371, 2)
        Me.NumLeftMargin.Name = "NumLeftMargin"
        Me.NumLeftMargin.Size = New System.Drawing.Size(39, 20)
        Me.NumLeftMargin.TabIndex = 564
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(446, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 15)
        Me.Label21.TabIndex = 563
        Me.Label21.Text = "To"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(321, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 15)
        Me.Label20.TabIndex = 562
        Me.Label20.Text = "Month"
        '
        'cboEndMonth
        '
        Me.cboEndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndMonth.Enabled = False
        Me.cboEndMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEndMonth.FormattingEnabled = True
        Me.cboEndMonth.Items.AddRange(New Object() {"MAR", "FEB"})
        Me.cboEndMonth.Location = New System.Drawing.Point(475, 31)
        Me.cboEndMonth.Name = "cboEndMonth"
        Me.cboEndMonth.Size = New System.Drawing.Size(74, 21)
        Me.cboEndMonth.TabIndex = 561
        '
        'cboStartMonth
        '
        Me.cboStartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartMonth.FormattingEnabled = True
        Me.cboStartMonth.Items.AddRange(New Object() {"APR", "MAR"})
        Me.cboStartMonth.Location = New System.Drawing.Point(369, 32)
        Me.cboStartMonth.Name = "cboStartMonth"
        Me.cboStartMonth.Size = New System.Drawing.Size(74, 21)
        Me.cboStartMonth.TabIndex = 560
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(80, 4)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(124, 21)
        Me.cboFinancialYear.TabIndex = 559
        '
        'cmdBulkPrint
        '
        Me.cmdBulkPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBulkPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdBulkPrint.Location = New System.Drawing.Point(680, 29)
        Me.cmdBulkPrint.Name = "cmdBulkPrint"
        Me.cmdBulkPrint.Size = New System.Drawing.Size(75, 23)
        Me.cmdBulkPrint.TabIndex = 557
        Me.cmdBulkPrint.Text = "&Bulk Print"
        Me.Form3ATollTip.SetToolTip(Me.cmdBulkPrint, "Prints All the Form No. 3 A For Selected Employer And Seleted Financial Year")
        Me.cmdBulkPrint.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(-1, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 15)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "F.Y."
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(603, 29)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 54
        Me.btnDelete.Text = "&Delete"
        Me.Form3ATollTip.SetToolTip(Me.btnDelete, "Deletes The Seletec Form No. 3 A ")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(758, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 53
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(759, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 52
        Me.btnPrint.Text = "&Print"
        Me.Form3ATollTip.SetToolTip(Me.btnPrint, "Click Here to Print Form No. 3 A")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(681, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 51
        Me.btnPreview.Text = "Pre&view"
        Me.Form3ATollTip.SetToolTip(Me.btnPreview, "Click here to Preview the Form No. 3 A")
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(603, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "&Save"
        Me.Form3ATollTip.SetToolTip(Me.btnSave, "Click Heare To Save The Form No. 3A")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 27)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(219, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(489, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "The Employees Provident Fund Scheme, 1952 ( Form No. 3A (Revised) )"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(393, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 19)
        Me.Label1.TabIndex = 0
        '
        'frmAnnualReturn2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAnnualReturn2"
        Me.Text = "Form 3A (Revised)"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprContribution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprContribution_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NumTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
