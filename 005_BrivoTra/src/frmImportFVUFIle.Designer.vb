Partial Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportFVUFIle))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.pnlFVU = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.sprChallanDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallanDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtFVUFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SprTDSDetails = New FarPoint.Win.Spread.FpSpread()
        Me.SprTDSDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDeductor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTransactionType = New System.Windows.Forms.ComboBox()
        Me.pnlFVU.SuspendLayout()
        CType(Me.sprChallanDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallanDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprTDSDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFVU
        '
        Me.pnlFVU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVU.Controls.Add(Me.btnClose)
        Me.pnlFVU.Controls.Add(Me.btnImport)
        Me.pnlFVU.Controls.Add(Me.sprChallanDetails)
        Me.pnlFVU.Controls.Add(Me.btnBrowse)
        Me.pnlFVU.Controls.Add(Me.txtFVUFile)
        Me.pnlFVU.Controls.Add(Me.Label1)
        Me.pnlFVU.Controls.Add(Me.Label2)
        Me.pnlFVU.Location = New System.Drawing.Point(203, 58)
        Me.pnlFVU.Name = "pnlFVU"
        Me.pnlFVU.Size = New System.Drawing.Size(610, 490)
        Me.pnlFVU.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(291, 456)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(59, 26)
        Me.btnClose.TabIndex = 44
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnImport.Location = New System.Drawing.Point(226, 456)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(59, 26)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "&Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'sprChallanDetails
        '
        Me.sprChallanDetails.About = "3.0.2004.2005"
        Me.sprChallanDetails.AccessibleDescription = "sprChallanDetails, Sheet1, Row 0, Column 0, "
        Me.sprChallanDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprChallanDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprChallanDetails.Location = New System.Drawing.Point(6, 35)
        Me.sprChallanDetails.Name = "sprChallanDetails"
        Me.sprChallanDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallanDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallanDetails_Sheet1})
        Me.sprChallanDetails.Size = New System.Drawing.Size(597, 415)
        Me.sprChallanDetails.TabIndex = 8
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallanDetails.TextTipAppearance = TipAppearance1
        '
        'sprChallanDetails_Sheet1
        '
        Me.sprChallanDetails_Sheet1.Reset()
        Me.sprChallanDetails_Sheet1.SheetName = "Sheet1"
        Me.sprChallanDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.sprChallanDetails_Sheet1.ColumnCount = 14
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Section"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Nature of Payment"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "TDS"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Surchage"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "EC"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Interest"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Others"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Tax Deposited"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Cheque / DD No."
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "BSR Code"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Date of Deposit"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Challan No."
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Transfer Voucher No."
        Me.sprChallanDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Book Entry"
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprChallanDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallanDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Label = "Section"
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(0).Width = 51.0!
        TextCellType2.MaxLength = 75
        Me.sprChallanDetails_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprChallanDetails_Sheet1.Columns.Get(1).Label = "Nature of Payment"
        Me.sprChallanDetails_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(1).Width = 117.0!
        TextCellType3.MaxLength = 10
        Me.sprChallanDetails_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprChallanDetails_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Label = "TDS"
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(2).Width = 61.0!
        TextCellType4.MaxLength = 10
        Me.sprChallanDetails_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Label = "Surchage"
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(3).Width = 62.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Label = "EC"
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(4).Width = 47.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.DecimalSeparator = "."
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = -999999999999.99R
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.sprChallanDetails_Sheet1.Columns.Get(5).CellType = NumberCellType1
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Label = "Interest"
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(5).Width = 71.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.DecimalSeparator = "."
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.sprChallanDetails_Sheet1.Columns.Get(6).CellType = NumberCellType2
        Me.sprChallanDetails_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails_Sheet1.Columns.Get(6).Label = "Others"
        Me.sprChallanDetails_Sheet1.Columns.Get(6).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(6).Width = 65.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.DecimalSeparator = "."
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = -1000000000000.0R
        NumberCellType3.Separator = ","
        NumberCellType3.ShowSeparator = True
        Me.sprChallanDetails_Sheet1.Columns.Get(7).CellType = NumberCellType3
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Label = "Total Tax Deposited"
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(7).Width = 79.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.DecimalSeparator = "."
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = -9999999999999.99R
        NumberCellType4.Separator = ","
        NumberCellType4.ShowSeparator = True
        Me.sprChallanDetails_Sheet1.Columns.Get(8).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Label = "Cheque / DD No."
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(8).Width = 70.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(9).CellType = TextCellType6
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Label = "BSR Code"
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Locked = False
        Me.sprChallanDetails_Sheet1.Columns.Get(9).Width = 55.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(10).CellType = TextCellType7
        Me.sprChallanDetails_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Label = "Date of Deposit"
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(10).Width = 72.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(11).CellType = TextCellType8
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Label = "Challan No."
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Locked = True
        Me.sprChallanDetails_Sheet1.Columns.Get(11).Width = 73.0!
        Me.sprChallanDetails_Sheet1.Columns.Get(12).CellType = TextCellType9
        Me.sprChallanDetails_Sheet1.Columns.Get(12).Label = "Transfer Voucher No."
        Me.sprChallanDetails_Sheet1.Columns.Get(12).Width = 83.0!
        TextCellType10.MaxLength = 20
        Me.sprChallanDetails_Sheet1.Columns.Get(13).CellType = TextCellType10
        Me.sprChallanDetails_Sheet1.Columns.Get(13).Label = "Book Entry"
        Me.sprChallanDetails_Sheet1.Columns.Get(13).Width = 42.0!
        Me.sprChallanDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprChallanDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallanDetails_Sheet1.RowHeader.Columns.Get(0).Width = 25.0!
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprChallanDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallanDetails_Sheet1.Rows.Get(8).Height = 18.0!
        Me.sprChallanDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallanDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnBrowse.Location = New System.Drawing.Point(527, 6)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtFVUFile
        '
        Me.txtFVUFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVUFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVUFile.Location = New System.Drawing.Point(86, 7)
        Me.txtFVUFile.Name = "txtFVUFile"
        Me.txtFVUFile.Size = New System.Drawing.Size(435, 21)
        Me.txtFVUFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Get FVU File"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(570, 30)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'SprTDSDetails
        '
        Me.SprTDSDetails.About = "3.0.2004.2005"
        Me.SprTDSDetails.AccessibleDescription = "SprTDSDetails, Sheet1, Row 0, Column 0, "
        Me.SprTDSDetails.BackColor = System.Drawing.Color.GhostWhite
        Me.SprTDSDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprTDSDetails.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.AlwaysPrimaryButton
        Me.SprTDSDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprTDSDetails.Location = New System.Drawing.Point(0, 642)
        Me.SprTDSDetails.Name = "SprTDSDetails"
        Me.SprTDSDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SprTDSDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprTDSDetails_Sheet1})
        Me.SprTDSDetails.Size = New System.Drawing.Size(286, 97)
        Me.SprTDSDetails.TabIndex = 41
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.SprTDSDetails.TextTipAppearance = TipAppearance2
        '
        'SprTDSDetails_Sheet1
        '
        Me.SprTDSDetails_Sheet1.Reset()
        Me.SprTDSDetails_Sheet1.SheetName = "Sheet1"
        Me.SprTDSDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.SprTDSDetails_Sheet1.ColumnCount = 15
        Me.SprTDSDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.SprTDSDetails_Sheet1.RowCount = 20
        Me.SprTDSDetails_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.Snow
        Me.SprTDSDetails_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.Transparent
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Challan Seq. No."
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deductee Code"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PAN of Deductee"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name of Deductee"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of Payment / Credited"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Amount Paid / Credited (Rs.)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Paid by Book Entry or otherwise"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "TDS"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Surcharge (Rs.)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Education Cess (Rs.)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total tax Deducted (Rs.)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Total tax deposited"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Date of Deduction"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Rate at which Deducted (Rs.)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Reasons for Non-deduction / Lower Deduction (if any)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "-415"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(415)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(416)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(417)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(418)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "(419)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "(420)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "(421)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "(422)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "(423)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "(424)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "(425)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "(426)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "(427)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "(428)"
        Me.SprTDSDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.SprTDSDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.SprTDSDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SprTDSDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.SprTDSDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 5.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(1).Label = "(415)"
        Me.SprTDSDetails_Sheet1.Columns.Get(1).Width = 72.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(2).Label = "(416)"
        Me.SprTDSDetails_Sheet1.Columns.Get(2).Width = 98.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(3).Label = "(417)"
        Me.SprTDSDetails_Sheet1.Columns.Get(3).Width = 174.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2008, 4, 3, 11, 43, 50, 0)
        DateTimeCellType1.TimeDefault = New Date(2008, 4, 3, 11, 43, 50, 0)
        Me.SprTDSDetails_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.SprTDSDetails_Sheet1.Columns.Get(4).Label = "(418)"
        Me.SprTDSDetails_Sheet1.Columns.Get(4).Width = 119.0!
        NumberCellType5.FixedPoint = False
        NumberCellType5.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.SprTDSDetails_Sheet1.Columns.Get(5).Label = "(419)"
        Me.SprTDSDetails_Sheet1.Columns.Get(5).Width = 98.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(6).Label = "(420)"
        Me.SprTDSDetails_Sheet1.Columns.Get(6).Width = 108.0!
        NumberCellType6.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.SprTDSDetails_Sheet1.Columns.Get(7).Label = "(421)"
        Me.SprTDSDetails_Sheet1.Columns.Get(7).Width = 90.0!
        NumberCellType7.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.SprTDSDetails_Sheet1.Columns.Get(8).Label = "(422)"
        Me.SprTDSDetails_Sheet1.Columns.Get(8).Width = 80.0!
        NumberCellType8.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(9).CellType = NumberCellType8
        Me.SprTDSDetails_Sheet1.Columns.Get(9).Label = "(423)"
        Me.SprTDSDetails_Sheet1.Columns.Get(9).Width = 73.0!
        NumberCellType9.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(10).CellType = NumberCellType9
        Me.SprTDSDetails_Sheet1.Columns.Get(10).Label = "(424)"
        Me.SprTDSDetails_Sheet1.Columns.Get(10).Width = 97.0!
        NumberCellType10.MinimumValue = 0R
        Me.SprTDSDetails_Sheet1.Columns.Get(11).CellType = NumberCellType10
        Me.SprTDSDetails_Sheet1.Columns.Get(11).Label = "(425)"
        Me.SprTDSDetails_Sheet1.Columns.Get(11).Width = 89.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2008, 4, 3, 11, 45, 16, 0)
        DateTimeCellType2.TimeDefault = New Date(2008, 4, 3, 11, 45, 16, 0)
        Me.SprTDSDetails_Sheet1.Columns.Get(12).CellType = DateTimeCellType2
        Me.SprTDSDetails_Sheet1.Columns.Get(12).Label = "(426)"
        Me.SprTDSDetails_Sheet1.Columns.Get(12).Width = 94.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(13).Label = "(427)"
        Me.SprTDSDetails_Sheet1.Columns.Get(13).Width = 92.0!
        Me.SprTDSDetails_Sheet1.Columns.Get(14).Label = "(428)"
        Me.SprTDSDetails_Sheet1.Columns.Get(14).Width = 105.0!
        Me.SprTDSDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.SprTDSDetails_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.SprTDSDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.SprTDSDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.SprTDSDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SprTDSDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.SprTDSDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SprTDSDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblDeductor)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 29)
        Me.Panel2.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(486, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Import FVU File"
        '
        'lblDeductor
        '
        Me.lblDeductor.AutoSize = True
        Me.lblDeductor.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductor.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDeductor.Location = New System.Drawing.Point(7, 9)
        Me.lblDeductor.Name = "lblDeductor"
        Me.lblDeductor.Size = New System.Drawing.Size(45, 13)
        Me.lblDeductor.TabIndex = 0
        Me.lblDeductor.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(338, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 15)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Select Transaction Type"
        '
        'cboTransactionType
        '
        Me.cboTransactionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransactionType.FormattingEnabled = True
        Me.cboTransactionType.Items.AddRange(New Object() {"TDS (Non-Salary)", "TCS Transactions", "Salary TDS Transactions"})
        Me.cboTransactionType.Location = New System.Drawing.Point(490, 34)
        Me.cboTransactionType.Name = "cboTransactionType"
        Me.cboTransactionType.Size = New System.Drawing.Size(195, 21)
        Me.cboTransactionType.TabIndex = 44
        '
        'frmImportFVUFIle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.cboTransactionType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SprTDSDetails)
        Me.Controls.Add(Me.pnlFVU)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportFVUFIle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Transactions From FVU File."
        Me.pnlFVU.ResumeLayout(False)
        Me.pnlFVU.PerformLayout()
        CType(Me.sprChallanDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallanDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprTDSDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
