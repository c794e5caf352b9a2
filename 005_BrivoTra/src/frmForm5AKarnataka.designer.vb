<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm5AKarnataka
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm5AKarnataka))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCircleNo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCertNo = New System.Windows.Forms.TextBox()
        Me.mskDated = New System.Windows.Forms.MaskedTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtEmployerAdd1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMonthEnding = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEmployerName1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtChkNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotAmt = New System.Windows.Forms.TextBox()
        Me.SprPFTax = New FarPoint.Win.Spread.FpSpread()
        Me.SprPFTax_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtGrandTot = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmployerAdd2 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.labReadOnly = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboMonths = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SprPFTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprPFTax_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(803, 849)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCircleNo)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtCertNo)
        Me.GroupBox1.Controls.Add(Me.mskDated)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtEmployerAdd1)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtMonthEnding)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtEmployerName)
        Me.GroupBox1.Controls.Add(Me.txtStatus)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtEmployerName1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtBankName)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtChkNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTotAmt)
        Me.GroupBox1.Controls.Add(Me.SprPFTax)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtPlace)
        Me.GroupBox1.Controls.Add(Me.txtInterest)
        Me.GroupBox1.Controls.Add(Me.mskDate)
        Me.GroupBox1.Controls.Add(Me.txtGrandTot)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtEmployerAdd2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(593, 678)
        Me.GroupBox1.TabIndex = 191
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 15)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "5) P.T.O. Circle No."
        '
        'txtCircleNo
        '
        Me.txtCircleNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCircleNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCircleNo.Location = New System.Drawing.Point(365, 168)
        Me.txtCircleNo.Name = "txtCircleNo"
        Me.txtCircleNo.Size = New System.Drawing.Size(221, 21)
        Me.txtCircleNo.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(11, 122)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(273, 15)
        Me.Label17.TabIndex = 221
        Me.Label17.Text = "3) Return on tax payable for the month ending on"
        '
        'txtCertNo
        '
        Me.txtCertNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertNo.Location = New System.Drawing.Point(365, 145)
        Me.txtCertNo.Name = "txtCertNo"
        Me.txtCertNo.Size = New System.Drawing.Size(221, 21)
        Me.txtCertNo.TabIndex = 4
        '
        'mskDated
        '
        Me.mskDated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDated.Location = New System.Drawing.Point(479, 478)
        Me.mskDated.Mask = "00/00/0000"
        Me.mskDated.Name = "mskDated"
        Me.mskDated.Size = New System.Drawing.Size(104, 21)
        Me.mskDated.TabIndex = 11
        Me.mskDated.ValidatingType = GetType(Date)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 147)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 15)
        Me.Label25.TabIndex = 212
        Me.Label25.Text = "4) Certificate No."
        '
        'txtEmployerAdd1
        '
        Me.txtEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEmployerAdd1.Location = New System.Drawing.Point(140, 74)
        Me.txtEmployerAdd1.Name = "txtEmployerAdd1"
        Me.txtEmployerAdd1.Size = New System.Drawing.Size(446, 21)
        Me.txtEmployerAdd1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 15)
        Me.Label15.TabIndex = 200
        Me.Label15.Text = "2) Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtMonthEnding
        '
        Me.txtMonthEnding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonthEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonthEnding.Location = New System.Drawing.Point(365, 122)
        Me.txtMonthEnding.Name = "txtMonthEnding"
        Me.txtMonthEnding.Size = New System.Drawing.Size(221, 21)
        Me.txtMonthEnding.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(436, 652)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 15)
        Me.Label20.TabIndex = 236
        Me.Label20.Text = "Status"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(123, 15)
        Me.Label13.TabIndex = 199
        Me.Label13.Text = "1) Name of Employer"
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEmployerName.Location = New System.Drawing.Point(140, 50)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(446, 21)
        Me.txtEmployerName.TabIndex = 0
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(483, 650)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(100, 21)
        Me.txtStatus.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(11, 604)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(562, 23)
        Me.Label18.TabIndex = 233
        Me.Label18.Text = "solemnly declare that above statements are true to the best of my knowledge and be" & _
    "lief." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtEmployerName1
        '
        Me.txtEmployerName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName1.Location = New System.Drawing.Point(45, 580)
        Me.txtEmployerName1.Name = "txtEmployerName1"
        Me.txtEmployerName1.Size = New System.Drawing.Size(538, 21)
        Me.txtEmployerName1.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 582)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 231
        Me.Label16.Text = "I, shri "
        '
        'txtBankName
        '
        Me.txtBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.Location = New System.Drawing.Point(197, 503)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(386, 21)
        Me.txtBankName.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(35, 505)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 15)
        Me.Label14.TabIndex = 229
        Me.Label14.Text = "Name of Bank"
        '
        'txtChkNo
        '
        Me.txtChkNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChkNo.Location = New System.Drawing.Point(302, 478)
        Me.txtChkNo.Name = "txtChkNo"
        Me.txtChkNo.Size = New System.Drawing.Size(100, 21)
        Me.txtChkNo.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 480)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(249, 15)
        Me.Label4.TabIndex = 226
        Me.Label4.Text = "Amount Paid Under Challan No./Cheque No."
        '
        'txtTotAmt
        '
        Me.txtTotAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotAmt.Location = New System.Drawing.Point(479, 405)
        Me.txtTotAmt.Name = "txtTotAmt"
        Me.txtTotAmt.Size = New System.Drawing.Size(104, 21)
        Me.txtTotAmt.TabIndex = 7
        Me.txtTotAmt.Text = "0"
        Me.txtTotAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SprPFTax
        '
        Me.SprPFTax.About = "3.0.2004.2005"
        Me.SprPFTax.AccessibleDescription = "SprPFTax, Sheet1, Row 0, Column 0, Rs 3,000/- to 4,999/-"
        Me.SprPFTax.BackColor = System.Drawing.Color.GhostWhite
        Me.SprPFTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprPFTax.EditModeReplace = True
        Me.SprPFTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SprPFTax.Location = New System.Drawing.Point(5, 218)
        Me.SprPFTax.Name = "SprPFTax"
        Me.SprPFTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SprPFTax.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprPFTax_Sheet1})
        Me.SprPFTax.Size = New System.Drawing.Size(578, 180)
        Me.SprPFTax.TabIndex = 6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.SprPFTax.TextTipAppearance = TipAppearance1
        '
        'SprPFTax_Sheet1
        '
        Me.SprPFTax_Sheet1.Reset()
        Me.SprPFTax_Sheet1.SheetName = "Sheet1"
        Me.SprPFTax_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Design time 
        '
        Me.SprPFTax_Sheet1.ColumnCount = 5
        Me.SprPFTax_Sheet1.RowCount = 8
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).Locked = True
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).Tag = "3000-4999"
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).Value = "Rs 3,000/- to 4,999/-"
        Me.SprPFTax_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).Tag = "30"
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).Value = "Rs. 30.00"
        Me.SprPFTax_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).CellType = TextCellType2
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).Locked = True
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).Tag = "5000-7999"
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).Value = "Rs 5,000/- to 7,999/-"
        Me.SprPFTax_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).Tag = "60"
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).Value = "Rs. 60.00"
        Me.SprPFTax_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).CellType = TextCellType3
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).Locked = True
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).Tag = "8000-9999"
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).Value = "Rs 8,000/- to 9,999/-"
        Me.SprPFTax_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).Tag = "100"
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).Value = "Rs. 100.00"
        Me.SprPFTax_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).CellType = TextCellType4
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).Locked = True
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).Tag = "10000-14999"
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).Value = "Rs 10,000/- to 14,999/-"
        Me.SprPFTax_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).Tag = "150"
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).Value = "Rs. 150.00"
        Me.SprPFTax_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).CellType = TextCellType5
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).Locked = True
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).Tag = "15000-Above"
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).Value = "Rs 15,000/- And Above"
        Me.SprPFTax_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).Tag = "200"
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).Value = "Rs. 200.00"
        Me.SprPFTax_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employees Whose monthly salaries or wages of both are"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Number of Employees"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rate of Tax per month"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Cess"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Amount of Tax Deducted"
        Me.SprPFTax_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SprPFTax_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        Me.SprPFTax_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Columns.Get(0).Label = "Employees Whose monthly salaries or wages of both are"
        Me.SprPFTax_Sheet1.Columns.Get(0).Locked = True
        Me.SprPFTax_Sheet1.Columns.Get(0).Width = 217.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.SprPFTax_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.SprPFTax_Sheet1.Columns.Get(1).Label = "Number of Employees"
        Me.SprPFTax_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Columns.Get(1).Width = 91.0!
        Me.SprPFTax_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.Columns.Get(2).CellType = TextCellType6
        Me.SprPFTax_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.Black
        Me.SprPFTax_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SprPFTax_Sheet1.Columns.Get(2).Label = "Rate of Tax per month"
        Me.SprPFTax_Sheet1.Columns.Get(2).Locked = True
        Me.SprPFTax_Sheet1.Columns.Get(2).Width = 88.0!
        NumberCellType2.MinimumValue = 0.0R
        Me.SprPFTax_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.SprPFTax_Sheet1.Columns.Get(3).Label = "Cess"
        Me.SprPFTax_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Columns.Get(3).Width = 65.0!
        NumberCellType3.MinimumValue = 0.0R
        Me.SprPFTax_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.SprPFTax_Sheet1.Columns.Get(4).Label = "Amount of Tax Deducted"
        Me.SprPFTax_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprPFTax_Sheet1.Columns.Get(4).Width = 99.0!
        Me.SprPFTax_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Letters
        Me.SprPFTax_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.SprPFTax_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.SprPFTax_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SprPFTax_Sheet1.RowHeader.Visible = False
        Me.SprPFTax_Sheet1.Rows.Get(0).Height = 24.0!
        Me.SprPFTax_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprPFTax_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SprPFTax_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(381, 454)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 15)
        Me.Label24.TabIndex = 211
        Me.Label24.Text = "Grand Total Rs."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 196)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(490, 15)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "Number of employees during the month in respect of whom the tax is payable is as " & _
    "under"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 527)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(575, 49)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(63, 650)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtPlace.TabIndex = 15
        '
        'txtInterest
        '
        Me.txtInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest.Location = New System.Drawing.Point(479, 428)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(104, 21)
        Me.txtInterest.TabIndex = 8
        Me.txtInterest.Text = "0"
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(63, 627)
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(100, 21)
        Me.mskDate.TabIndex = 14
        Me.mskDate.ValidatingType = GetType(Date)
        '
        'txtGrandTot
        '
        Me.txtGrandTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrandTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrandTot.Location = New System.Drawing.Point(479, 451)
        Me.txtGrandTot.Name = "txtGrandTot"
        Me.txtGrandTot.Size = New System.Drawing.Size(104, 21)
        Me.txtGrandTot.TabIndex = 9
        Me.txtGrandTot.Text = "0"
        Me.txtGrandTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(316, 430)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(157, 15)
        Me.Label11.TabIndex = 197
        Me.Label11.Text = "Add simple interest payable"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(211, 572)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 14)
        Me.Label10.TabIndex = 196
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 629)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 15)
        Me.Label9.TabIndex = 195
        Me.Label9.Text = "Date"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(418, 406)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 15)
        Me.Label8.TabIndex = 194
        Me.Label8.Text = "Total Rs."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(418, 480)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 15)
        Me.Label7.TabIndex = 193
        Me.Label7.Text = "Dated"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 653)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "Place"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(584, 34)
        Me.Label5.TabIndex = 192
        Me.Label5.Text = "RETURN OF TAX PAYABLE BY EMPLOYER UNDER SUB-SECTION (1) OF SECTION 6A OF THE KARN" & _
    "ATAKA TAX ON PROFESSIONS, TRADES, CALLINGS AND EMPLOYMENT ACT 1978" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmployerAdd2
        '
        Me.txtEmployerAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEmployerAdd2.Location = New System.Drawing.Point(140, 98)
        Me.txtEmployerAdd2.Name = "txtEmployerAdd2"
        Me.txtEmployerAdd2.Size = New System.Drawing.Size(446, 21)
        Me.txtEmployerAdd2.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.labReadOnly)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.cboMonths)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(803, 72)
        Me.Panel2.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(428, 46)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 23)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'labReadOnly
        '
        Me.labReadOnly.AutoSize = True
        Me.labReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.labReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labReadOnly.ForeColor = System.Drawing.Color.Red
        Me.labReadOnly.Location = New System.Drawing.Point(363, 25)
        Me.labReadOnly.Name = "labReadOnly"
        Me.labReadOnly.Size = New System.Drawing.Size(165, 15)
        Me.labReadOnly.TabIndex = 922
        Me.labReadOnly.Text = "Filled From Computation"
        Me.labReadOnly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labReadOnly.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(364, 46)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(63, 23)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 300
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.Location = New System.Drawing.Point(59, 48)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(104, 21)
        Me.cboBranch.TabIndex = 920
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(3, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 919
        Me.Label21.Text = "Branch"
        '
        'cboMonths
        '
        Me.cboMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonths.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonths.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonths.Location = New System.Drawing.Point(59, 26)
        Me.cboMonths.Name = "cboMonths"
        Me.cboMonths.Size = New System.Drawing.Size(104, 21)
        Me.cboMonths.TabIndex = 918
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(3, 28)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(42, 13)
        Me.Label38.TabIndex = 917
        Me.Label38.Text = "Month"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(3, 7)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 13)
        Me.Label51.TabIndex = 915
        Me.Label51.Text = "F.Y."
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFY.Location = New System.Drawing.Point(59, 4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(104, 21)
        Me.cboFY.TabIndex = 916
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(299, 46)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(63, 23)
        Me.btnPreview.TabIndex = 19
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(221, 3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(152, 23)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "FORM NO. 5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(234, 46)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(63, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(169, 46)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 23)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(252, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "(See Reule 11A)"
        '
        'frmForm5AKarnataka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(803, 849)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmForm5AKarnataka"
        Me.Text = "PT Return - Karnataka"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SprPFTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprPFTax_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotAmt As System.Windows.Forms.TextBox
    Friend WithEvents SprAdvancePayment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprPFTax_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtGrandTot As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCircleNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCertNo As System.Windows.Forms.TextBox
    Friend WithEvents txtMonthEnding As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtChkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents mskDated As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SprPFTax As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents labReadOnly As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
