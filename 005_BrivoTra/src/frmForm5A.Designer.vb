<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm5A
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
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm5A))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.mskPeriod = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.txtSignature = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTotContrPeriod = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTotAdvPaid = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SprAdvancePayment = New FarPoint.Win.Spread.FpSpread()
        Me.SprAdvancePayment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotal2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTotal1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotContrAmt = New System.Windows.Forms.TextBox()
        Me.txtComprising = New System.Windows.Forms.TextBox()
        Me.txtRupees = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEmployerShare = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmdbulkPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.SprAdvancePayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprAdvancePayment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.mskPeriod)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtPlace)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtBalance)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.txtSignature)
        Me.Panel1.Controls.Add(Me.mskDate)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtTotContrPeriod)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtTotAdvPaid)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.SprAdvancePayment)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtTotal2)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtTotal1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtTotContrAmt)
        Me.Panel1.Controls.Add(Me.txtComprising)
        Me.Panel1.Controls.Add(Me.txtRupees)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtEmployerShare)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(906, 543)
        Me.Panel1.TabIndex = 0
        '
        'mskPeriod
        '
        Me.mskPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriod.Location = New System.Drawing.Point(625, 2)
        Me.mskPeriod.Mask = "00/00/0000"
        Me.mskPeriod.Name = "mskPeriod"
        Me.mskPeriod.Size = New System.Drawing.Size(76, 20)
        Me.mskPeriod.TabIndex = 2
        Me.mskPeriod.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 433)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "Place"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Location = New System.Drawing.Point(51, 431)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtPlace.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(416, 437)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 217
        Me.Label6.Text = "Signature"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 466)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 15)
        Me.Label9.TabIndex = 195
        Me.Label9.Text = "Date"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(125, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 14)
        Me.Label14.TabIndex = 223
        Me.Label14.Text = "as"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(416, 467)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 15)
        Me.Label7.TabIndex = 193
        Me.Label7.Text = "Designation"
        '
        'txtBalance
        '
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalance.Location = New System.Drawing.Point(564, 381)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(100, 21)
        Me.txtBalance.TabIndex = 12
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Location = New System.Drawing.Point(491, 464)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(176, 21)
        Me.txtDesignation.TabIndex = 16
        '
        'txtSignature
        '
        Me.txtSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignature.Location = New System.Drawing.Point(491, 435)
        Me.txtSignature.Name = "txtSignature"
        Me.txtSignature.Size = New System.Drawing.Size(176, 21)
        Me.txtSignature.TabIndex = 15
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(51, 460)
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(100, 20)
        Me.mskDate.TabIndex = 14
        Me.mskDate.ValidatingType = GetType(Date)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(412, 384)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 15)
        Me.Label25.TabIndex = 212
        Me.Label25.Text = "Balance"
        '
        'txtTotContrPeriod
        '
        Me.txtTotContrPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotContrPeriod.Location = New System.Drawing.Point(564, 305)
        Me.txtTotContrPeriod.Name = "txtTotContrPeriod"
        Me.txtTotContrPeriod.Size = New System.Drawing.Size(100, 21)
        Me.txtTotContrPeriod.TabIndex = 10
        Me.txtTotContrPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(412, 345)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(122, 30)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = "Total amount paid in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  Advance"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(412, 308)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(145, 30)
        Me.Label24.TabIndex = 211
        Me.Label24.Text = "Total due for contribution " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtTotAdvPaid
        '
        Me.txtTotAdvPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotAdvPaid.Location = New System.Drawing.Point(564, 341)
        Me.txtTotAdvPaid.Name = "txtTotAdvPaid"
        Me.txtTotAdvPaid.Size = New System.Drawing.Size(100, 21)
        Me.txtTotAdvPaid.TabIndex = 11
        Me.txtTotAdvPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 222
        Me.Label4.Text = "Rs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(23, 410)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(191, 15)
        Me.Label10.TabIndex = 196
        Me.Label10.Text = "*Strike out which is not applicable"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(652, 30)
        Me.Label5.TabIndex = 192
        Me.Label5.Text = "STATEMENT  OF  ADVANCE  PAYMENT  OF  CONTRIBUTIONS  MADE  FOR  THE CONTRIBUTION " & _
            " PERIOD  ENDED " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SprAdvancePayment
        '
        Me.SprAdvancePayment.About = "3.0.2004.2005"
        Me.SprAdvancePayment.AccessibleDescription = "SprAdvancePayment, Sheet1, Row 0, Column 0, Opening Balance"
        Me.SprAdvancePayment.BackColor = System.Drawing.Color.GhostWhite
        Me.SprAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprAdvancePayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SprAdvancePayment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SprAdvancePayment.Location = New System.Drawing.Point(12, 83)
        Me.SprAdvancePayment.Name = "SprAdvancePayment"
        Me.SprAdvancePayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SprAdvancePayment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprAdvancePayment_Sheet1})
        Me.SprAdvancePayment.Size = New System.Drawing.Size(652, 191)
        Me.SprAdvancePayment.TabIndex = 7
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.SprAdvancePayment.TextTipAppearance = TipAppearance1
        Me.SprAdvancePayment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'SprAdvancePayment_Sheet1
        '
        Me.SprAdvancePayment_Sheet1.Reset()
        Me.SprAdvancePayment_Sheet1.SheetName = "Sheet1"
        Me.SprAdvancePayment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprAdvancePayment_Sheet1.ColumnCount = 5
        Me.SprAdvancePayment_Sheet1.ColumnHeader.RowCount = 3
        Me.SprAdvancePayment_Sheet1.RowCount = 7
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).Locked = True
        Me.SprAdvancePayment_Sheet1.Cells.Get(0, 0).Value = "Opening Balance"
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType1.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(1, 0).CellType = DateTimeCellType1
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"April", "October"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(1, 2).CellType = ComboBoxCellType1
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType2.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(2, 0).CellType = DateTimeCellType2
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.Items = New String() {"May", "November"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(2, 2).CellType = ComboBoxCellType2
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType3.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(3, 0).CellType = DateTimeCellType3
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType3.Items = New String() {"June", "December"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(3, 2).CellType = ComboBoxCellType3
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType4.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(4, 0).CellType = DateTimeCellType4
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType4.Items = New String() {"July", "January"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(4, 2).CellType = ComboBoxCellType4
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType5.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(5, 0).CellType = DateTimeCellType5
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType5.Items = New String() {"August", "February"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(5, 2).CellType = ComboBoxCellType5
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        DateTimeCellType6.TimeDefault = New Date(2009, 6, 26, 13, 55, 48, 0)
        Me.SprAdvancePayment_Sheet1.Cells.Get(6, 0).CellType = DateTimeCellType6
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType6.Items = New String() {"September", "March"}
        Me.SprAdvancePayment_Sheet1.Cells.Get(6, 2).CellType = ComboBoxCellType6
        Me.SprAdvancePayment_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Details of Advance Payment"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Details of actual Contribution Paid"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Balance"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "2"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "3"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "4"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "5"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "6"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "Rs. P"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "Rs. P"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Rs. P"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprAdvancePayment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        Me.SprAdvancePayment_Sheet1.ColumnHeader.Rows.Get(1).Height = 0.0!
        Me.SprAdvancePayment_Sheet1.Columns.Get(0).Width = 208.0!
        NumberCellType1.MinimumValue = 0.0R
        Me.SprAdvancePayment_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.SprAdvancePayment_Sheet1.Columns.Get(1).Label = "Rs. P"
        Me.SprAdvancePayment_Sheet1.Columns.Get(1).Width = 91.0!
        Me.SprAdvancePayment_Sheet1.Columns.Get(2).Width = 162.0!
        NumberCellType2.MinimumValue = 0.0R
        Me.SprAdvancePayment_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.SprAdvancePayment_Sheet1.Columns.Get(3).Label = "Rs. P"
        Me.SprAdvancePayment_Sheet1.Columns.Get(3).Width = 86.0!
        NumberCellType3.MinimumValue = 0.0R
        Me.SprAdvancePayment_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.SprAdvancePayment_Sheet1.Columns.Get(4).Label = "Rs. P"
        Me.SprAdvancePayment_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprAdvancePayment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.SprAdvancePayment_Sheet1.RowHeader.Columns.Get(0).Width = 41.0!
        Me.SprAdvancePayment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprAdvancePayment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SprAdvancePayment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprAdvancePayment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SprAdvancePayment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(412, 280)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 15)
        Me.Label22.TabIndex = 209
        Me.Label22.Text = "Total (ii)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(198, 15)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "Total contribution amounting to Rs."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(196, 283)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 15)
        Me.Label21.TabIndex = 208
        Me.Label21.Text = "Total (i)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(147, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(148, 15)
        Me.Label13.TabIndex = 199
        Me.Label13.Text = "employers' share and Rs."
        '
        'txtTotal2
        '
        Me.txtTotal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal2.Location = New System.Drawing.Point(564, 278)
        Me.txtTotal2.Name = "txtTotal2"
        Me.txtTotal2.Size = New System.Drawing.Size(100, 21)
        Me.txtTotal2.TabIndex = 9
        Me.txtTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(330, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 15)
        Me.Label15.TabIndex = 200
        Me.Label15.Text = "comprising of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtTotal1
        '
        Me.txtTotal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal1.Location = New System.Drawing.Point(259, 280)
        Me.txtTotal1.Name = "txtTotal1"
        Me.txtTotal1.Size = New System.Drawing.Size(96, 21)
        Me.txtTotal1.TabIndex = 8
        Me.txtTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(411, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(219, 15)
        Me.Label17.TabIndex = 201
        Me.Label17.Text = "as employees' share paid as under :—"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(15, 302)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 15)
        Me.Label11.TabIndex = 197
        Me.Label11.Text = "Total (i) at any time."
        '
        'txtTotContrAmt
        '
        Me.txtTotContrAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotContrAmt.Location = New System.Drawing.Point(207, 30)
        Me.txtTotContrAmt.Name = "txtTotContrAmt"
        Me.txtTotContrAmt.Size = New System.Drawing.Size(120, 21)
        Me.txtTotContrAmt.TabIndex = 3
        Me.txtTotContrAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtComprising
        '
        Me.txtComprising.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComprising.Location = New System.Drawing.Point(415, 30)
        Me.txtComprising.Name = "txtComprising"
        Me.txtComprising.Size = New System.Drawing.Size(286, 21)
        Me.txtComprising.TabIndex = 4
        '
        'txtRupees
        '
        Me.txtRupees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRupees.Location = New System.Drawing.Point(30, 55)
        Me.txtRupees.Name = "txtRupees"
        Me.txtRupees.Size = New System.Drawing.Size(91, 21)
        Me.txtRupees.TabIndex = 5
        Me.txtRupees.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 282)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(183, 15)
        Me.Label8.TabIndex = 194
        Me.Label8.Text = "Total (ii) should not be less than"
        '
        'txtEmployerShare
        '
        Me.txtEmployerShare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerShare.Location = New System.Drawing.Point(298, 56)
        Me.txtEmployerShare.Name = "txtEmployerShare"
        Me.txtEmployerShare.Size = New System.Drawing.Size(107, 21)
        Me.txtEmployerShare.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.cboMonth)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.cmdbulkPrint)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(906, 88)
        Me.Panel2.TabIndex = 1
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonth.Location = New System.Drawing.Point(50, 58)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(95, 21)
        Me.cboMonth.TabIndex = 1
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(50, 31)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(95, 21)
        Me.cboFY.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(2, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 13)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Month"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(2, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 13)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "F.Y"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(279, 60)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(66, 23)
        Me.btnPreview.TabIndex = 19
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(413, 60)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(299, 1)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(152, 23)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "FORM  5-A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(215, 60)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'cmdbulkPrint
        '
        Me.cmdbulkPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdbulkPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdbulkPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdbulkPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbulkPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdbulkPrint.Location = New System.Drawing.Point(348, 60)
        Me.cmdbulkPrint.Name = "cmdbulkPrint"
        Me.cmdbulkPrint.Size = New System.Drawing.Size(62, 23)
        Me.cmdbulkPrint.TabIndex = 20
        Me.cmdbulkPrint.Text = "&Print"
        Me.cmdbulkPrint.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(151, 60)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(62, 23)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(300, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "(Regulation 31-Second Proviso)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(245, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(327, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "EMPLOYEES'  STATE  INSURANCE  CORPORATION"
        '
        'frmForm5A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 631)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmForm5A"
        Me.Text = "11"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SprAdvancePayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprAdvancePayment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmdbulkPrint As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtTotAdvPaid As System.Windows.Forms.TextBox
    Friend WithEvents txtTotContrPeriod As System.Windows.Forms.TextBox
    Friend WithEvents SprAdvancePayment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprAdvancePayment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSignature As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerShare As System.Windows.Forms.TextBox
    Friend WithEvents txtRupees As System.Windows.Forms.TextBox
    Friend WithEvents txtComprising As System.Windows.Forms.TextBox
    Friend WithEvents txtTotContrAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents mskPeriod As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
