<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm12A
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim BevelBorder1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm12A))
        Dim BevelBorder2 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.sprSubscribersDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprSubscribersDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtRest = New System.Windows.Forms.TextBox()
        Me.txtContract = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtBankname2 = New System.Windows.Forms.TextBox()
        Me.txtBankName1 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtTotalNoOfEmployees = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtContributionMonth = New System.Windows.Forms.TextBox()
        Me.sprPartcularDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprPartcularDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtGroupCode = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentStatus = New System.Windows.Forms.TextBox()
        Me.mskCurrencyPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.txtContributionrate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodeNo = New System.Windows.Forms.TextBox()
        Me.mskCurrencyPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtEsttName2 = New System.Windows.Forms.TextBox()
        Me.txtEsttname1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chklstBranchList = New System.Windows.Forms.CheckedListBox()
        Me.txtChallanBranch = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboRegionOffice = New System.Windows.Forms.ComboBox()
        Me.btnCreateFile = New System.Windows.Forms.Button()
        Me.cboRegistrationNo = New System.Windows.Forms.ComboBox()
        Me.chkRegistrationNoWise = New System.Windows.Forms.CheckBox()
        Me.chkStateWise = New System.Windows.Forms.CheckBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboAY = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdClose1 = New System.Windows.Forms.Button()
        Me.cmdPrint1 = New System.Windows.Forms.Button()
        Me.cmdPreview1 = New System.Windows.Forms.Button()
        Me.cmdSave1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFromComputation = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprSubscribersDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSubscribersDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartcularDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartcularDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Location = New System.Drawing.Point(0, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 547)
        Me.Panel2.TabIndex = 96
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.sprSubscribersDetails)
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.txtRest)
        Me.GroupBox2.Controls.Add(Me.txtContract)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.txtBankname2)
        Me.GroupBox2.Controls.Add(Me.txtBankName1)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txtTotalNoOfEmployees)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtContributionMonth)
        Me.GroupBox2.Controls.Add(Me.sprPartcularDetails)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtGroupCode)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentStatus)
        Me.GroupBox2.Controls.Add(Me.mskCurrencyPeriodFrom)
        Me.GroupBox2.Controls.Add(Me.txtContributionrate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCodeNo)
        Me.GroupBox2.Controls.Add(Me.mskCurrencyPeriodTo)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txtEsttName2)
        Me.GroupBox2.Controls.Add(Me.txtEsttname1)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.chklstBranchList)
        Me.GroupBox2.Location = New System.Drawing.Point(3, -1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 544)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(662, 590)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(201, 1)
        Me.Panel3.TabIndex = 535
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(688, 590)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 30)
        Me.Label7.TabIndex = 534
        Me.Label7.Text = "Signature of the Employer " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     with official (Seal)"
        '
        'sprSubscribersDetails
        '
        Me.sprSubscribersDetails.About = "3.0.2004.2005"
        Me.sprSubscribersDetails.AccessibleDescription = "sprSubscribersDetails, Sheet1, Row 0, Column 0, No. of Subscribers as per last mo" & _
            "nth"
        Me.sprSubscribersDetails.BackColor = System.Drawing.Color.GhostWhite
        Me.sprSubscribersDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSubscribersDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprSubscribersDetails.Location = New System.Drawing.Point(4, 389)
        Me.sprSubscribersDetails.Name = "sprSubscribersDetails"
        Me.sprSubscribersDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSubscribersDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSubscribersDetails_Sheet1})
        Me.sprSubscribersDetails.Size = New System.Drawing.Size(588, 135)
        Me.sprSubscribersDetails.TabIndex = 13
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSubscribersDetails.TextTipAppearance = TipAppearance1
        Me.sprSubscribersDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprSubscribersDetails_Sheet1
        '
        Me.sprSubscribersDetails_Sheet1.Reset()
        Me.sprSubscribersDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprSubscribersDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSubscribersDetails_Sheet1.ColumnCount = 4
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprSubscribersDetails_Sheet1.RowCount = 4
        Me.sprSubscribersDetails_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(0, 0).Value = "No. of Subscribers as per last month"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 0).Value = "No. of New Subscribers (vide Form 5)"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 3).Value = "NIL"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 0).Value = "No. of Subscribers left service (vide Form 10)"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 3).Value = "NIL"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 0).Value = "Total No. of Subscribers"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 1).Formula = "R[-3]C+R[-2]C-R[-1]C"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 1).Value = 0
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 2).Formula = "R[-3]C+R[-2]C-R[-1]C"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 2).Value = 0
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 3).Formula = "R[-3]C+R[-2]C-R[-1]C"
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 3).Locked = True
        Me.sprSubscribersDetails_Sheet1.Cells.Get(3, 3).Value = FarPoint.CalcEngine.CalcError.Value
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Details of Subcribers"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "E.P.F"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "P.S"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "E.D.L.I"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Workers Share"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.MediumSlateBlue
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprSubscribersDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 0.0!
        Me.sprSubscribersDetails_Sheet1.Columns.Get(0).Width = 221.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprSubscribersDetails_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprSubscribersDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(1).Width = 125.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.FixedPoint = False
        NumberCellType2.MaximumValue = 10000000.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprSubscribersDetails_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprSubscribersDetails_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(2).Locked = False
        Me.sprSubscribersDetails_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(2).Width = 122.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.FixedPoint = False
        NumberCellType3.MaximumValue = 99999999.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprSubscribersDetails_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprSubscribersDetails_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(3).Label = "Workers Share"
        Me.sprSubscribersDetails_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubscribersDetails_Sheet1.Columns.Get(3).Width = 118.0!
        CType(Me.sprSubscribersDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprSubscribersDetails_Sheet1.RowHeader.Columns.Get(0).Width = 36.0!
        Me.sprSubscribersDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprSubscribersDetails_Sheet1.RowHeader.DefaultStyle.Border = BevelBorder1
        Me.sprSubscribersDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSubscribersDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSubscribersDetails_Sheet1.RowHeader.Visible = False
        Me.sprSubscribersDetails_Sheet1.Rows.Get(0).Height = 33.0!
        Me.sprSubscribersDetails_Sheet1.Rows.Get(1).Height = 27.0!
        Me.sprSubscribersDetails_Sheet1.Rows.Get(2).Height = 28.0!
        Me.sprSubscribersDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprSubscribersDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprSubscribersDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtTotal
        '
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotal.Location = New System.Drawing.Point(143, 367)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(149, 20)
        Me.txtTotal.TabIndex = 10
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRest
        '
        Me.txtRest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRest.Location = New System.Drawing.Point(143, 345)
        Me.txtRest.Name = "txtRest"
        Me.txtRest.Size = New System.Drawing.Size(149, 20)
        Me.txtRest.TabIndex = 9
        Me.txtRest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtContract
        '
        Me.txtContract.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContract.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContract.Location = New System.Drawing.Point(143, 323)
        Me.txtContract.Name = "txtContract"
        Me.txtContract.Size = New System.Drawing.Size(149, 20)
        Me.txtContract.TabIndex = 8
        Me.txtContract.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(90, 323)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 15)
        Me.Label48.TabIndex = 529
        Me.Label48.Text = "Contract"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(105, 345)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 15)
        Me.Label47.TabIndex = 528
        Me.Label47.Text = "Rest"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(103, 367)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(39, 15)
        Me.Label46.TabIndex = 527
        Me.Label46.Text = "Total"
        '
        'txtBankname2
        '
        Me.txtBankname2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankname2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankname2.Location = New System.Drawing.Point(454, 344)
        Me.txtBankname2.Name = "txtBankname2"
        Me.txtBankname2.Size = New System.Drawing.Size(345, 20)
        Me.txtBankname2.TabIndex = 12
        '
        'txtBankName1
        '
        Me.txtBankName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName1.Location = New System.Drawing.Point(454, 322)
        Me.txtBankName1.Name = "txtBankName1"
        Me.txtBankName1.Size = New System.Drawing.Size(345, 20)
        Me.txtBankName1.TabIndex = 11
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(451, 304)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(348, 15)
        Me.Label45.TabIndex = 524
        Me.Label45.Text = "Name and Address of the bank in which the amount is remitted"
        '
        'txtTotalNoOfEmployees
        '
        Me.txtTotalNoOfEmployees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalNoOfEmployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNoOfEmployees.Location = New System.Drawing.Point(143, 302)
        Me.txtTotalNoOfEmployees.Name = "txtTotalNoOfEmployees"
        Me.txtTotalNoOfEmployees.Size = New System.Drawing.Size(149, 20)
        Me.txtTotalNoOfEmployees.TabIndex = 7
        Me.txtTotalNoOfEmployees.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(5, 302)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(135, 15)
        Me.Label44.TabIndex = 522
        Me.Label44.Text = "Total No. Of Employees"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(355, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(231, 15)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Statement of contribution for the month of"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtContributionMonth
        '
        Me.txtContributionMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContributionMonth.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContributionMonth.Location = New System.Drawing.Point(590, 11)
        Me.txtContributionMonth.Name = "txtContributionMonth"
        Me.txtContributionMonth.Size = New System.Drawing.Size(81, 20)
        Me.txtContributionMonth.TabIndex = 519
        Me.txtContributionMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sprPartcularDetails
        '
        Me.sprPartcularDetails.About = "3.0.2004.2005"
        Me.sprPartcularDetails.AccessibleDescription = "sprPartcularDetails, Sheet1, Row 0, Column 0, E.P.F. A/c No. 01"
        Me.sprPartcularDetails.BackColor = System.Drawing.Color.GhostWhite
        Me.sprPartcularDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPartcularDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPartcularDetails.Location = New System.Drawing.Point(4, 133)
        Me.sprPartcularDetails.Name = "sprPartcularDetails"
        Me.sprPartcularDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPartcularDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPartcularDetails_Sheet1})
        Me.sprPartcularDetails.Size = New System.Drawing.Size(797, 168)
        Me.sprPartcularDetails.TabIndex = 6
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPartcularDetails.TextTipAppearance = TipAppearance2
        Me.sprPartcularDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprPartcularDetails_Sheet1
        '
        Me.sprPartcularDetails_Sheet1.Reset()
        Me.sprPartcularDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPartcularDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPartcularDetails_Sheet1.ColumnCount = 9
        Me.sprPartcularDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprPartcularDetails_Sheet1.RowCount = 3
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 0).Value = "E.P.F. A/c No. 01"
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        NumberCellType4.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 2).CellType = NumberCellType4
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        NumberCellType5.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 4).CellType = NumberCellType5
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 0).Value = "Pension Fund A/c No. 10"
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.White
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 2).Locked = False
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.White
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 4).Locked = False
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).CellType = TextCellType1
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).Locked = True
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).Value = "NIL"
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).CellType = TextCellType2
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).Locked = True
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).Value = "NIL"
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 0).Value = "D.L.I. A/c No. 21"
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 2).Value = "NIL"
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 4).Value = "NIL"
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Cells.Get(2, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Particulars"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Wages on which contributions are payable"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount of Contribution payable"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Amount of contribution remitted"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount of Administrative charges due"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Amount of Administrative  charges remitted"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Date of Remittance (Enclose triplicate copies of challan)"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Workers Share"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Employer's Share"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Workers Share"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Employer's Share"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprPartcularDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartcularDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPartcularDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 46.0!
        Me.sprPartcularDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 31.0!
        Me.sprPartcularDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprPartcularDetails_Sheet1.Columns.Get(0).Width = 125.0!
        NumberCellType6.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Columns.Get(1).CellType = NumberCellType6
        Me.sprPartcularDetails_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Columns.Get(1).Width = 92.0!
        Me.sprPartcularDetails_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPartcularDetails_Sheet1.Columns.Get(2).Label = "Workers Share"
        Me.sprPartcularDetails_Sheet1.Columns.Get(2).Width = 65.0!
        NumberCellType7.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Columns.Get(3).CellType = NumberCellType7
        Me.sprPartcularDetails_Sheet1.Columns.Get(3).Label = "Employer's Share"
        Me.sprPartcularDetails_Sheet1.Columns.Get(3).Width = 69.0!
        Me.sprPartcularDetails_Sheet1.Columns.Get(4).Label = "Workers Share"
        Me.sprPartcularDetails_Sheet1.Columns.Get(4).Width = 70.0!
        NumberCellType8.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Columns.Get(5).CellType = NumberCellType8
        Me.sprPartcularDetails_Sheet1.Columns.Get(5).Label = "Employer's Share"
        Me.sprPartcularDetails_Sheet1.Columns.Get(5).Width = 72.0!
        NumberCellType9.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Columns.Get(6).CellType = NumberCellType9
        Me.sprPartcularDetails_Sheet1.Columns.Get(6).Locked = False
        Me.sprPartcularDetails_Sheet1.Columns.Get(6).Width = 90.0!
        NumberCellType10.MinimumValue = 0.0R
        Me.sprPartcularDetails_Sheet1.Columns.Get(7).CellType = NumberCellType10
        Me.sprPartcularDetails_Sheet1.Columns.Get(7).Width = 93.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2008, 3, 10, 10, 37, 41, 0)
        DateTimeCellType1.TimeDefault = New Date(2008, 3, 10, 10, 37, 41, 0)
        Me.sprPartcularDetails_Sheet1.Columns.Get(8).CellType = DateTimeCellType1
        Me.sprPartcularDetails_Sheet1.Columns.Get(8).Width = 119.0!
        CType(Me.sprPartcularDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPartcularDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprPartcularDetails_Sheet1.RowHeader.DefaultStyle.Border = BevelBorder2
        Me.sprPartcularDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartcularDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPartcularDetails_Sheet1.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.sprPartcularDetails_Sheet1.RowHeader.Visible = False
        Me.sprPartcularDetails_Sheet1.Rows.Get(0).Height = 33.0!
        Me.sprPartcularDetails_Sheet1.Rows.Get(1).Height = 27.0!
        Me.sprPartcularDetails_Sheet1.Rows.Get(2).Height = 28.0!
        Me.sprPartcularDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprPartcularDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPartcularDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 15)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "Currency period from"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGroupCode
        '
        Me.txtGroupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGroupCode.Location = New System.Drawing.Point(644, 86)
        Me.txtGroupCode.Name = "txtGroupCode"
        Me.txtGroupCode.Size = New System.Drawing.Size(105, 20)
        Me.txtGroupCode.TabIndex = 3
        '
        'txtEstablishmentStatus
        '
        Me.txtEstablishmentStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstablishmentStatus.Location = New System.Drawing.Point(644, 64)
        Me.txtEstablishmentStatus.Name = "txtEstablishmentStatus"
        Me.txtEstablishmentStatus.Size = New System.Drawing.Size(105, 20)
        Me.txtEstablishmentStatus.TabIndex = 2
        '
        'mskCurrencyPeriodFrom
        '
        Me.mskCurrencyPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCurrencyPeriodFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCurrencyPeriodFrom.Location = New System.Drawing.Point(166, 10)
        Me.mskCurrencyPeriodFrom.Mask = "00/00/0000"
        Me.mskCurrencyPeriodFrom.Name = "mskCurrencyPeriodFrom"
        Me.mskCurrencyPeriodFrom.Size = New System.Drawing.Size(75, 20)
        Me.mskCurrencyPeriodFrom.TabIndex = 97
        Me.mskCurrencyPeriodFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskCurrencyPeriodFrom.ValidatingType = GetType(Date)
        '
        'txtContributionrate
        '
        Me.txtContributionrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContributionrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContributionrate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtContributionrate.Location = New System.Drawing.Point(387, 112)
        Me.txtContributionrate.Name = "txtContributionrate"
        Me.txtContributionrate.Size = New System.Drawing.Size(94, 20)
        Me.txtContributionrate.TabIndex = 5
        Me.txtContributionrate.Text = "12"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(247, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 15)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "to"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodeNo.Location = New System.Drawing.Point(91, 109)
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(123, 20)
        Me.txtCodeNo.TabIndex = 4
        '
        'mskCurrencyPeriodTo
        '
        Me.mskCurrencyPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCurrencyPeriodTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCurrencyPeriodTo.Location = New System.Drawing.Point(268, 10)
        Me.mskCurrencyPeriodTo.Mask = "00/00/0000"
        Me.mskCurrencyPeriodTo.Name = "mskCurrencyPeriodTo"
        Me.mskCurrencyPeriodTo.Size = New System.Drawing.Size(81, 20)
        Me.mskCurrencyPeriodTo.TabIndex = 99
        Me.mskCurrencyPeriodTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskCurrencyPeriodTo.ValidatingType = GetType(Date)
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(61, 107)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(36, 20)
        Me.Label43.TabIndex = 516
        Me.Label43.Text = "MH"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(526, 86)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(73, 15)
        Me.Label42.TabIndex = 515
        Me.Label42.Text = "Group Code"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(521, 64)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(122, 15)
        Me.Label41.TabIndex = 514
        Me.Label41.Text = "Establishment Status"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(220, 112)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(167, 15)
        Me.Label40.TabIndex = 513
        Me.Label40.Text = "Statutory Rate Of Contribution"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(5, 109)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(58, 15)
        Me.Label39.TabIndex = 512
        Me.Label39.Text = "Code No."
        '
        'txtEsttName2
        '
        Me.txtEsttName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttName2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttName2.Location = New System.Drawing.Point(6, 86)
        Me.txtEsttName2.Name = "txtEsttName2"
        Me.txtEsttName2.Size = New System.Drawing.Size(514, 20)
        Me.txtEsttName2.TabIndex = 1
        '
        'txtEsttname1
        '
        Me.txtEsttname1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttname1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttname1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEsttname1.Location = New System.Drawing.Point(6, 64)
        Me.txtEsttname1.Name = "txtEsttname1"
        Me.txtEsttname1.Size = New System.Drawing.Size(514, 20)
        Me.txtEsttname1.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(3, 46)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(173, 15)
        Me.Label38.TabIndex = 509
        Me.Label38.Text = "Name and Address of the Estt."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(173, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(228, 15)
        Me.Label8.TabIndex = 508
        Me.Label8.Text = "(Only for Un - Exempted Establishments)"
        '
        'chklstBranchList
        '
        Me.chklstBranchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chklstBranchList.CheckOnClick = True
        Me.chklstBranchList.FormattingEnabled = True
        Me.chklstBranchList.Items.AddRange(New Object() {"ALL", "Mumbai", "Nagpur", "Pune"})
        Me.chklstBranchList.Location = New System.Drawing.Point(90, 0)
        Me.chklstBranchList.Name = "chklstBranchList"
        Me.chklstBranchList.Size = New System.Drawing.Size(714, 77)
        Me.chklstBranchList.TabIndex = 565
        Me.chklstBranchList.Visible = False
        '
        'txtChallanBranch
        '
        Me.txtChallanBranch.BackColor = System.Drawing.Color.White
        Me.txtChallanBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanBranch.ForeColor = System.Drawing.Color.Black
        Me.txtChallanBranch.Location = New System.Drawing.Point(93, 132)
        Me.txtChallanBranch.Name = "txtChallanBranch"
        Me.txtChallanBranch.ReadOnly = True
        Me.txtChallanBranch.Size = New System.Drawing.Size(692, 20)
        Me.txtChallanBranch.TabIndex = 563
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 15)
        Me.Label12.TabIndex = 562
        Me.Label12.Text = "For Branch(es)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.cboChallanList1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cboRegionOffice)
        Me.Panel1.Controls.Add(Me.btnCreateFile)
        Me.Panel1.Controls.Add(Me.cboRegistrationNo)
        Me.Panel1.Controls.Add(Me.chkRegistrationNoWise)
        Me.Panel1.Controls.Add(Me.chkStateWise)
        Me.Panel1.Controls.Add(Me.cboState)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.txtChallanBranch)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cboAY)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btndelete)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cmdClose1)
        Me.Panel1.Controls.Add(Me.cmdPrint1)
        Me.Panel1.Controls.Add(Me.cmdPreview1)
        Me.Panel1.Controls.Add(Me.cmdSave1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnFromComputation)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 154)
        Me.Panel1.TabIndex = 94
        '
        'cboChallanList1
        '
        Me.cboChallanList1.FormattingEnabled = True
        Me.cboChallanList1.Location = New System.Drawing.Point(93, 111)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(716, 21)
        Me.cboChallanList1.TabIndex = 581
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(5, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 15)
        Me.Label14.TabIndex = 580
        Me.Label14.Text = "Region Office"
        '
        'cboRegionOffice
        '
        Me.cboRegionOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegionOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegionOffice.ForeColor = System.Drawing.Color.Black
        Me.cboRegionOffice.FormattingEnabled = True
        Me.cboRegionOffice.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboRegionOffice.Location = New System.Drawing.Point(93, 88)
        Me.cboRegionOffice.Name = "cboRegionOffice"
        Me.cboRegionOffice.Size = New System.Drawing.Size(123, 21)
        Me.cboRegionOffice.TabIndex = 579
        '
        'btnCreateFile
        '
        Me.btnCreateFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFile.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCreateFile.Location = New System.Drawing.Point(639, 61)
        Me.btnCreateFile.Name = "btnCreateFile"
        Me.btnCreateFile.Size = New System.Drawing.Size(112, 23)
        Me.btnCreateFile.TabIndex = 578
        Me.btnCreateFile.Text = "Create eReturn File"
        Me.btnCreateFile.UseVisualStyleBackColor = True
        '
        'cboRegistrationNo
        '
        Me.cboRegistrationNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegistrationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegistrationNo.ForeColor = System.Drawing.Color.Black
        Me.cboRegistrationNo.FormattingEnabled = True
        Me.cboRegistrationNo.Location = New System.Drawing.Point(352, 90)
        Me.cboRegistrationNo.Name = "cboRegistrationNo"
        Me.cboRegistrationNo.Size = New System.Drawing.Size(171, 21)
        Me.cboRegistrationNo.TabIndex = 577
        '
        'chkRegistrationNoWise
        '
        Me.chkRegistrationNoWise.AutoSize = True
        Me.chkRegistrationNoWise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRegistrationNoWise.Location = New System.Drawing.Point(223, 90)
        Me.chkRegistrationNoWise.Name = "chkRegistrationNoWise"
        Me.chkRegistrationNoWise.Size = New System.Drawing.Size(123, 17)
        Me.chkRegistrationNoWise.TabIndex = 576
        Me.chkRegistrationNoWise.Text = "Registration No. wise"
        Me.chkRegistrationNoWise.UseVisualStyleBackColor = True
        '
        'chkStateWise
        '
        Me.chkStateWise.AutoSize = True
        Me.chkStateWise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStateWise.Location = New System.Drawing.Point(5, 90)
        Me.chkStateWise.Name = "chkStateWise"
        Me.chkStateWise.Size = New System.Drawing.Size(69, 17)
        Me.chkStateWise.TabIndex = 575
        Me.chkStateWise.Text = "Statewise"
        Me.chkStateWise.UseVisualStyleBackColor = True
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.ForeColor = System.Drawing.Color.Black
        Me.cboState.FormattingEnabled = True
        Me.cboState.Location = New System.Drawing.Point(93, 88)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(124, 21)
        Me.cboState.TabIndex = 573
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(787, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 564
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.Black
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboMonth.Location = New System.Drawing.Point(93, 65)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(123, 21)
        Me.cboMonth.TabIndex = 549
        '
        'cboAY
        '
        Me.cboAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAY.ForeColor = System.Drawing.Color.Black
        Me.cboAY.FormattingEnabled = True
        Me.cboAY.Location = New System.Drawing.Point(93, 43)
        Me.cboAY.Name = "cboAY"
        Me.cboAY.Size = New System.Drawing.Size(123, 21)
        Me.cboAY.TabIndex = 548
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 15)
        Me.Label2.TabIndex = 560
        Me.Label2.Text = "Select Return"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 15)
        Me.Label5.TabIndex = 547
        Me.Label5.Text = "Month"
        '
        'btnNew
        '
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnNew.Location = New System.Drawing.Point(524, 62)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(51, 23)
        Me.btnNew.TabIndex = 557
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.TabIndex = 546
        Me.Label3.Text = "Financial Year"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(268, 51)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(71, 13)
        Me.lblStatus.TabIndex = 552
        Me.lblStatus.Text = "Left Margin"
        '
        'btndelete
        '
        Me.btndelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btndelete.Location = New System.Drawing.Point(639, 85)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(55, 23)
        Me.btndelete.TabIndex = 17
        Me.btndelete.Text = "&Delete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(1316, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 549
        Me.Label11.Text = "Left Margin"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1317, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 548
        Me.Label10.Text = "Top Margin"
        '
        'cmdClose1
        '
        Me.cmdClose1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose1.Location = New System.Drawing.Point(696, 85)
        Me.cmdClose1.Name = "cmdClose1"
        Me.cmdClose1.Size = New System.Drawing.Size(55, 23)
        Me.cmdClose1.TabIndex = 18
        Me.cmdClose1.Text = "&Close"
        Me.cmdClose1.UseVisualStyleBackColor = True
        '
        'cmdPrint1
        '
        Me.cmdPrint1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPrint1.Location = New System.Drawing.Point(753, 85)
        Me.cmdPrint1.Name = "cmdPrint1"
        Me.cmdPrint1.Size = New System.Drawing.Size(55, 23)
        Me.cmdPrint1.TabIndex = 16
        Me.cmdPrint1.Text = "&Print"
        Me.cmdPrint1.UseVisualStyleBackColor = True
        '
        'cmdPreview1
        '
        Me.cmdPreview1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPreview1.Location = New System.Drawing.Point(753, 61)
        Me.cmdPreview1.Name = "cmdPreview1"
        Me.cmdPreview1.Size = New System.Drawing.Size(55, 23)
        Me.cmdPreview1.TabIndex = 15
        Me.cmdPreview1.Text = "Pre&view"
        Me.cmdPreview1.UseVisualStyleBackColor = True
        '
        'cmdSave1
        '
        Me.cmdSave1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave1.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave1.Location = New System.Drawing.Point(576, 62)
        Me.cmdSave1.Name = "cmdSave1"
        Me.cmdSave1.Size = New System.Drawing.Size(61, 23)
        Me.cmdSave1.TabIndex = 14
        Me.cmdSave1.Text = "&Save"
        Me.cmdSave1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(807, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "EMPLOYEES' PROVIDENT FUND AND MISC , PROVISIONS ACT, 1952"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFromComputation
        '
        Me.btnFromComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFromComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFromComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFromComputation.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFromComputation.Location = New System.Drawing.Point(524, 85)
        Me.btnFromComputation.Name = "btnFromComputation"
        Me.btnFromComputation.Size = New System.Drawing.Size(114, 23)
        Me.btnFromComputation.TabIndex = 556
        Me.btnFromComputation.Text = "Fill from Computation"
        Me.btnFromComputation.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(0, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(802, 17)
        Me.Label13.TabIndex = 574
        Me.Label13.Text = "EMPLOYEES' PROVIDENT FUND AND MISC , PROVISIONS ACT, 1952"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmForm12A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmForm12A"
        Me.Text = "frmForm12A"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.sprSubscribersDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSubscribersDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPartcularDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPartcularDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents sprSubscribersDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents sprPartcularDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdClose1 As System.Windows.Forms.Button
    Friend WithEvents cmdPrint1 As System.Windows.Forms.Button
    Friend WithEvents cmdPreview1 As System.Windows.Forms.Button
    Friend WithEvents cmdSave1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
