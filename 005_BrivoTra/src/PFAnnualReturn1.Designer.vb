Partial Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PFAnnualReturn1))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim Picture1 As FarPoint.Win.Picture = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Stretch, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.General, FarPoint.Win.VerticalAlignment.General)
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim PercentCellType1 As FarPoint.Win.Spread.CellType.PercentCellType = New FarPoint.Win.Spread.CellType.PercentCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnFIllEmployeeDetails = New System.Windows.Forms.Button
        Me.btnFillFromPaymentDetails = New System.Windows.Forms.Button
        Me.txtTotalNoOfContributions = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnFillFromChallan = New System.Windows.Forms.Button
        Me.sprRemitances = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCalculator = New System.Windows.Forms.ToolStripMenuItem
        Me.sprRemitances_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtAggrgateContributions = New System.Windows.Forms.TextBox
        Me.txtADMCharges = New System.Windows.Forms.TextBox
        Me.txtRemittances = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.sprMemberParticulars = New FarPoint.Win.Spread.FpSpread
        Me.sprMemberParticulars_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.txtNoOfMember = New System.Windows.Forms.TextBox
        Me.txtCodeNo = New System.Windows.Forms.TextBox
        Me.txtStatutoryRate = New System.Windows.Forms.TextBox
        Me.txtEsttAddr3 = New System.Windows.Forms.TextBox
        Me.txtEsttaddr2 = New System.Windows.Forms.TextBox
        Me.txtEsttAddr1 = New System.Windows.Forms.TextBox
        Me.mskAnnualReturnTo = New System.Windows.Forms.MaskedTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.mskAnnualReturnFrom = New System.Windows.Forms.MaskedTextBox
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Form6AToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprRemitances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprRemitances_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprMemberParticulars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMemberParticulars_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.btnFIllEmployeeDetails)
        Me.Panel1.Controls.Add(Me.btnFillFromPaymentDetails)
        Me.Panel1.Controls.Add(Me.txtTotalNoOfContributions)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtNoOfMember)
        Me.Panel1.Controls.Add(Me.txtCodeNo)
        Me.Panel1.Controls.Add(Me.txtStatutoryRate)
        Me.Panel1.Controls.Add(Me.txtEsttAddr3)
        Me.Panel1.Controls.Add(Me.txtEsttaddr2)
        Me.Panel1.Controls.Add(Me.txtEsttAddr1)
        Me.Panel1.Controls.Add(Me.mskAnnualReturnTo)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.mskAnnualReturnFrom)
        Me.Panel1.Controls.Add(Me.txtEstablishmentName)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 679)
        Me.Panel1.TabIndex = 0
        '
        'btnFIllEmployeeDetails
        '
        Me.btnFIllEmployeeDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFIllEmployeeDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFIllEmployeeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFIllEmployeeDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFIllEmployeeDetails.Location = New System.Drawing.Point(546, 212)
        Me.btnFIllEmployeeDetails.Name = "btnFIllEmployeeDetails"
        Me.btnFIllEmployeeDetails.Size = New System.Drawing.Size(124, 23)
        Me.btnFIllEmployeeDetails.TabIndex = 47
        Me.btnFIllEmployeeDetails.Text = "Fill Employee Details"
        Me.Form6AToolTip.SetToolTip(Me.btnFIllEmployeeDetails, "Click here To Fill the Yearly Contributions From Payment Deatils.")
        Me.btnFIllEmployeeDetails.UseVisualStyleBackColor = True
        '
        'btnFillFromPaymentDetails
        '
        Me.btnFillFromPaymentDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromPaymentDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromPaymentDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromPaymentDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromPaymentDetails.Location = New System.Drawing.Point(411, 212)
        Me.btnFillFromPaymentDetails.Name = "btnFillFromPaymentDetails"
        Me.btnFillFromPaymentDetails.Size = New System.Drawing.Size(134, 23)
        Me.btnFillFromPaymentDetails.TabIndex = 46
        Me.btnFillFromPaymentDetails.Text = "Fill From Payment Details"
        Me.Form6AToolTip.SetToolTip(Me.btnFillFromPaymentDetails, "Click here To Fill the Yearly Contributions From Payment Deatils.")
        Me.btnFillFromPaymentDetails.UseVisualStyleBackColor = True
        '
        'txtTotalNoOfContributions
        '
        Me.txtTotalNoOfContributions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalNoOfContributions.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNoOfContributions.Location = New System.Drawing.Point(392, 1131)
        Me.txtTotalNoOfContributions.Name = "txtTotalNoOfContributions"
        Me.txtTotalNoOfContributions.Size = New System.Drawing.Size(131, 20)
        Me.txtTotalNoOfContributions.TabIndex = 14
        Me.txtTotalNoOfContributions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(494, 1226)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 15)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "( With Office Seal )"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(476, 1241)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 15)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Signature of Employer"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(7, 1157)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(586, 45)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = resources.GetString("Label17.Text")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 1131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(379, 15)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "(1)  Total Number of contribution cards enclose ( Form 3 - A Revised)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(7, 1077)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(578, 45)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFillFromChallan)
        Me.GroupBox2.Controls.Add(Me.sprRemitances)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 677)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(662, 401)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "AMOUNT REMITTANCES"
        '
        'btnFillFromChallan
        '
        Me.btnFillFromChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromChallan.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillFromChallan.Location = New System.Drawing.Point(504, 13)
        Me.btnFillFromChallan.Name = "btnFillFromChallan"
        Me.btnFillFromChallan.Size = New System.Drawing.Size(111, 23)
        Me.btnFillFromChallan.TabIndex = 47
        Me.btnFillFromChallan.Text = "Fill From Challan"
        Me.btnFillFromChallan.UseVisualStyleBackColor = True
        '
        'sprRemitances
        '
        Me.sprRemitances.About = "3.0.2004.2005"
        Me.sprRemitances.AccessibleDescription = "sprRemitances, Sheet1, Row 0, Column 0, APR"
        Me.sprRemitances.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprRemitances.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprRemitances.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprRemitances.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprRemitances.Location = New System.Drawing.Point(16, 40)
        Me.sprRemitances.Name = "sprRemitances"
        Me.sprRemitances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRemitances.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRemitances_Sheet1})
        Me.sprRemitances.Size = New System.Drawing.Size(599, 337)
        Me.sprRemitances.TabIndex = 13
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRemitances.TextTipAppearance = TipAppearance1
        Me.sprRemitances.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertRow, Me.mnuDeleteRow, Me.mnuPrintSheet, Me.mnuCalculator})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 92)
        '
        'mnuInsertRow
        '
        Me.mnuInsertRow.Name = "mnuInsertRow"
        Me.mnuInsertRow.Size = New System.Drawing.Size(169, 22)
        Me.mnuInsertRow.Text = "Insert Row"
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
        Me.mnuPrintSheet.Text = "Print/Preview Sheet"
        '
        'mnuCalculator
        '
        Me.mnuCalculator.Image = CType(resources.GetObject("mnuCalculator.Image"), System.Drawing.Image)
        Me.mnuCalculator.Name = "mnuCalculator"
        Me.mnuCalculator.Size = New System.Drawing.Size(169, 22)
        Me.mnuCalculator.Text = "Calculator"
        '
        'sprRemitances_Sheet1
        '
        Me.sprRemitances_Sheet1.Reset()
        Me.sprRemitances_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.sprRemitances_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprRemitances_Sheet1.ColumnCount = 7
        Me.sprRemitances_Sheet1.ColumnHeader.RowCount = 2
        Me.sprRemitances_Sheet1.RowCount = 12
        Me.sprRemitances_Sheet1.Cells.Get(0, 0).Value = "APR"
        Me.sprRemitances_Sheet1.Cells.Get(1, 0).Value = "MAY"
        Me.sprRemitances_Sheet1.Cells.Get(2, 0).Value = "JUN"
        Me.sprRemitances_Sheet1.Cells.Get(3, 0).Value = "JUL"
        Me.sprRemitances_Sheet1.Cells.Get(4, 0).Value = "AUG"
        Me.sprRemitances_Sheet1.Cells.Get(5, 0).Value = "SEP"
        Me.sprRemitances_Sheet1.Cells.Get(6, 0).Value = "OCT"
        Me.sprRemitances_Sheet1.Cells.Get(7, 0).Value = "NOV"
        Me.sprRemitances_Sheet1.Cells.Get(8, 0).Value = "DEC"
        Me.sprRemitances_Sheet1.Cells.Get(9, 0).Value = "JAN"
        Me.sprRemitances_Sheet1.Cells.Get(10, 0).Value = "FEB"
        Me.sprRemitances_Sheet1.Cells.Get(11, 0).Value = "MAR"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "E.P.F. Contribution including refund of advances"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Pension Fund Contribution"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 3).TabStop = True
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Administrative Charges"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Insurance Fund Contribution"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "I.F administrative Charges"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Payment"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "(a)"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "A/c. No. 1"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "A/C. No. 10"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "A/c. No. 2"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "A/c. No. 21"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "A/c. No. 22"
        Me.sprRemitances_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "Date of Payment"
        Me.sprRemitances_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRemitances_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprRemitances_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprRemitances_Sheet1.ColumnHeader.Rows.Get(0).Height = 74.0!
        Me.sprRemitances_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Picture1.Style = FarPoint.Win.RenderStyle.Stretch
        Picture1.TransparencyColor = System.Drawing.Color.Empty
        Picture1.TransparencyTolerance = 0
        TextCellType1.BackgroundImage = Picture1
        Me.sprRemitances_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprRemitances_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprRemitances_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprRemitances_Sheet1.Columns.Get(0).Label = "(a)"
        Me.sprRemitances_Sheet1.Columns.Get(0).Locked = True
        Me.sprRemitances_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprRemitances_Sheet1.Columns.Get(0).Width = 90.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 10000000
        NumberCellType1.MinimumValue = 0
        Me.sprRemitances_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprRemitances_Sheet1.Columns.Get(1).Label = "A/c. No. 1"
        Me.sprRemitances_Sheet1.Columns.Get(1).Width = 79.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0
        Me.sprRemitances_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprRemitances_Sheet1.Columns.Get(2).Label = "A/C. No. 10"
        Me.sprRemitances_Sheet1.Columns.Get(2).Width = 79.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MinimumValue = 0
        Me.sprRemitances_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprRemitances_Sheet1.Columns.Get(3).Label = "A/c. No. 2"
        Me.sprRemitances_Sheet1.Columns.Get(3).Width = 76.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MinimumValue = 0
        Me.sprRemitances_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.sprRemitances_Sheet1.Columns.Get(4).Label = "A/c. No. 21"
        Me.sprRemitances_Sheet1.Columns.Get(4).Width = 79.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MinimumValue = 0
        Me.sprRemitances_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.sprRemitances_Sheet1.Columns.Get(5).Label = "A/c. No. 22"
        Me.sprRemitances_Sheet1.Columns.Get(5).Width = 79.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2008, 5, 7, 12, 13, 3, 0)
        DateTimeCellType1.TimeDefault = New Date(2008, 5, 7, 12, 13, 3, 0)
        Me.sprRemitances_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprRemitances_Sheet1.Columns.Get(6).Label = "Date of Payment"
        Me.sprRemitances_Sheet1.Columns.Get(6).Width = 79.0!
        CType(Me.sprRemitances_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprRemitances_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRemitances_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprRemitances_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprRemitances_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRemitances_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprRemitances_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(307, 1181)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAggrgateContributions)
        Me.GroupBox1.Controls.Add(Me.txtADMCharges)
        Me.GroupBox1.Controls.Add(Me.txtRemittances)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.sprMemberParticulars)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 233)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 451)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Particulars of members"
        '
        'txtAggrgateContributions
        '
        Me.txtAggrgateContributions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAggrgateContributions.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAggrgateContributions.Location = New System.Drawing.Point(511, 413)
        Me.txtAggrgateContributions.Name = "txtAggrgateContributions"
        Me.txtAggrgateContributions.Size = New System.Drawing.Size(131, 20)
        Me.txtAggrgateContributions.TabIndex = 12
        Me.txtAggrgateContributions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtADMCharges
        '
        Me.txtADMCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtADMCharges.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADMCharges.Location = New System.Drawing.Point(511, 391)
        Me.txtADMCharges.Name = "txtADMCharges"
        Me.txtADMCharges.Size = New System.Drawing.Size(131, 20)
        Me.txtADMCharges.TabIndex = 11
        Me.txtADMCharges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemittances
        '
        Me.txtRemittances.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemittances.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemittances.Location = New System.Drawing.Point(10, 410)
        Me.txtRemittances.Name = "txtRemittances"
        Me.txtRemittances.Size = New System.Drawing.Size(166, 20)
        Me.txtRemittances.TabIndex = 10
        Me.txtRemittances.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(310, 410)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 15)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Aggragate contributions"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(310, 391)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(195, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Adm. Charges (At 1.10% of wages)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(7, 391)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(169, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Reconcilitions of Remittances"
        '
        'sprMemberParticulars
        '
        Me.sprMemberParticulars.About = "3.0.2004.2005"
        Me.sprMemberParticulars.AccessibleDescription = "sprMemberParticulars, Sheet1, Row 0, Column 0, "
        Me.sprMemberParticulars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMemberParticulars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMemberParticulars.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprMemberParticulars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars.Location = New System.Drawing.Point(28, 19)
        Me.sprMemberParticulars.Name = "sprMemberParticulars"
        Me.sprMemberParticulars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMemberParticulars.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMemberParticulars_Sheet1})
        Me.sprMemberParticulars.Size = New System.Drawing.Size(634, 355)
        Me.sprMemberParticulars.TabIndex = 9
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMemberParticulars.TextTipAppearance = TipAppearance2
        '
        'sprMemberParticulars_Sheet1
        '
        Me.sprMemberParticulars_Sheet1.Reset()
        Me.sprMemberParticulars_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.sprMemberParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMemberParticulars_Sheet1.ColumnCount = 11
        Me.sprMemberParticulars_Sheet1.ColumnHeader.RowCount = 3
        Me.sprMemberParticulars_Sheet1.RowCount = 50
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Account Number"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of member"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Wages retaining  Allowances (if any ) and D.A including cash value of food conc" & _
            "ession paid during the currency period"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount of worker's Contribution deducted from the wages"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Employee's contribution "
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Refund of advance"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Rate of higher voluntary contribution (if any)"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Remarks"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 0).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "2"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 1).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "3"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 2).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "4"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 3).RowSpan = 2
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "5"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "EPF difference between 10% & 8.3 % "
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Pension Fund  8.3%"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "(f)"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "6"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "7"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "8"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "9"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "10"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "EmployeeID"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMemberParticulars_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprMemberParticulars_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Rows.Get(0).Height = 92.0!
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Rows.Get(1).Height = 31.0!
        Me.sprMemberParticulars_Sheet1.ColumnHeader.Rows.Get(2).Height = 14.0!
        Me.sprMemberParticulars_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.sprMemberParticulars_Sheet1.Columns.Get(0).Width = 75.0!
        Me.sprMemberParticulars_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprMemberParticulars_Sheet1.Columns.Get(1).Width = 186.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(2).CellType = NumberCellType6
        Me.sprMemberParticulars_Sheet1.Columns.Get(2).Width = 105.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(3).CellType = NumberCellType7
        Me.sprMemberParticulars_Sheet1.Columns.Get(3).Width = 97.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(4).CellType = NumberCellType8
        Me.sprMemberParticulars_Sheet1.Columns.Get(4).Label = "6"
        Me.sprMemberParticulars_Sheet1.Columns.Get(4).Width = 118.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(5).CellType = NumberCellType9
        Me.sprMemberParticulars_Sheet1.Columns.Get(5).Label = "7"
        Me.sprMemberParticulars_Sheet1.Columns.Get(5).Width = 80.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(6).CellType = NumberCellType10
        Me.sprMemberParticulars_Sheet1.Columns.Get(6).Label = "8"
        Me.sprMemberParticulars_Sheet1.Columns.Get(6).Width = 73.0!
        PercentCellType1.DecimalPlaces = 2
        PercentCellType1.MinimumValue = 0
        Me.sprMemberParticulars_Sheet1.Columns.Get(7).CellType = PercentCellType1
        Me.sprMemberParticulars_Sheet1.Columns.Get(7).Label = "9"
        Me.sprMemberParticulars_Sheet1.Columns.Get(7).Width = 77.0!
        Me.sprMemberParticulars_Sheet1.Columns.Get(8).CellType = TextCellType4
        Me.sprMemberParticulars_Sheet1.Columns.Get(8).Label = "10"
        Me.sprMemberParticulars_Sheet1.Columns.Get(8).Width = 151.0!
        Me.sprMemberParticulars_Sheet1.Columns.Get(9).Visible = False
        Me.sprMemberParticulars_Sheet1.Columns.Get(10).Label = "EmployeeID"
        Me.sprMemberParticulars_Sheet1.Columns.Get(10).Visible = False
        CType(Me.sprMemberParticulars_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprMemberParticulars_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMemberParticulars_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprMemberParticulars_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMemberParticulars_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMemberParticulars_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMemberParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtNoOfMember
        '
        Me.txtNoOfMember.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfMember.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfMember.Location = New System.Drawing.Point(312, 188)
        Me.txtNoOfMember.Name = "txtNoOfMember"
        Me.txtNoOfMember.Size = New System.Drawing.Size(168, 20)
        Me.txtNoOfMember.TabIndex = 8
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeNo.Location = New System.Drawing.Point(312, 166)
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(168, 20)
        Me.txtCodeNo.TabIndex = 7
        '
        'txtStatutoryRate
        '
        Me.txtStatutoryRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatutoryRate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatutoryRate.Location = New System.Drawing.Point(312, 144)
        Me.txtStatutoryRate.Name = "txtStatutoryRate"
        Me.txtStatutoryRate.Size = New System.Drawing.Size(168, 20)
        Me.txtStatutoryRate.TabIndex = 6
        Me.txtStatutoryRate.Text = "12"
        '
        'txtEsttAddr3
        '
        Me.txtEsttAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr3.Location = New System.Drawing.Point(312, 120)
        Me.txtEsttAddr3.Name = "txtEsttAddr3"
        Me.txtEsttAddr3.Size = New System.Drawing.Size(351, 20)
        Me.txtEsttAddr3.TabIndex = 5
        '
        'txtEsttaddr2
        '
        Me.txtEsttaddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttaddr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttaddr2.Location = New System.Drawing.Point(312, 99)
        Me.txtEsttaddr2.Name = "txtEsttaddr2"
        Me.txtEsttaddr2.Size = New System.Drawing.Size(351, 20)
        Me.txtEsttaddr2.TabIndex = 4
        '
        'txtEsttAddr1
        '
        Me.txtEsttAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttAddr1.Location = New System.Drawing.Point(312, 77)
        Me.txtEsttAddr1.Name = "txtEsttAddr1"
        Me.txtEsttAddr1.Size = New System.Drawing.Size(351, 20)
        Me.txtEsttAddr1.TabIndex = 3
        '
        'mskAnnualReturnTo
        '
        Me.mskAnnualReturnTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAnnualReturnTo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAnnualReturnTo.Location = New System.Drawing.Point(524, 10)
        Me.mskAnnualReturnTo.Mask = "00/00/0000"
        Me.mskAnnualReturnTo.Name = "mskAnnualReturnTo"
        Me.mskAnnualReturnTo.Size = New System.Drawing.Size(79, 20)
        Me.mskAnnualReturnTo.TabIndex = 1
        Me.mskAnnualReturnTo.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(501, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 15)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "to"
        '
        'mskAnnualReturnFrom
        '
        Me.mskAnnualReturnFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAnnualReturnFrom.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAnnualReturnFrom.Location = New System.Drawing.Point(404, 10)
        Me.mskAnnualReturnFrom.Mask = "00/00/0000"
        Me.mskAnnualReturnFrom.Name = "mskAnnualReturnFrom"
        Me.mskAnnualReturnFrom.Size = New System.Drawing.Size(79, 20)
        Me.mskAnnualReturnFrom.TabIndex = 0
        Me.mskAnnualReturnFrom.ValidatingType = GetType(Date)
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(312, 55)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(351, 20)
        Me.txtEstablishmentName.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(298, 15)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "No. of member voluntarily contributing at a higher rate"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Code No. of Establishment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Statutory rate of contribution"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(226, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Name and Address of the Establishment"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(364, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Annual statement of contribution for the Currency period from "
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(44, 36)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(121, 21)
        Me.cboFinancialYear.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "F.Y."
        '
        'btnDelete
        '
        Me.btnDelete.AutoEllipsis = True
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(401, 35)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(66, 23)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.AutoEllipsis = True
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(333, 35)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(66, 23)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.cboFinancialYear)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 62)
        Me.Panel2.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(253, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(510, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Return of Ownership to be sent to the Regional Commissioner (IN DUPLICATE)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(352, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The Employees' Provident Funds Scheme, 1952"
        '
        'btnSave
        '
        Me.btnSave.AutoEllipsis = True
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(198, 35)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.AutoEllipsis = True
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(265, 35)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(66, 23)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.AutoEllipsis = True
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(468, 35)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(66, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'PFAnnualReturn1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PFAnnualReturn1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PFAnnualReturn1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.sprRemitances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprRemitances_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprMemberParticulars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMemberParticulars_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
