<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPFRegistrationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType3 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType4 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPFRegistrationForm))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPostalAdrr2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.sprPersonParticulars = New FarPoint.Win.Spread.FpSpread()
        Me.cnxtToSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudeleteRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPersonParticulars_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.sprManagerDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprManagerDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sprLesseeDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprLesseeDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprOwnerParticulars = New FarPoint.Win.Spread.FpSpread()
        Me.sprOwnerParticulars_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtWonerRun = New System.Windows.Forms.TextBox()
        Me.mskClosureDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtcommencementDate = New System.Windows.Forms.TextBox()
        Me.txtIndustryType = New System.Windows.Forms.TextBox()
        Me.txtPostalAddr1 = New System.Windows.Forms.TextBox()
        Me.txtCodeNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.sprPersonParticulars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtToSpread.SuspendLayout()
        CType(Me.sprPersonParticulars_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.sprManagerDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprManagerDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprLesseeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLesseeDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprOwnerParticulars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOwnerParticulars_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 62)
        Me.Panel2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(253, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(436, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Return of Ownership to be sent to the Regional Commissioner (IN DUPLICATE)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(341, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The Employees' Provident Funds Scheme, 1952"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(253, 35)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPreview.Location = New System.Drawing.Point(67, 35)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(56, 23)
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(191, 35)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(56, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(129, 35)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(56, 23)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(5, 35)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(56, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.txtPostalAdrr2)
        Me.Panel1.Controls.Add(Me.txtEmployerDesignation)
        Me.Panel1.Controls.Add(Me.mskVerificationDate)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtWonerRun)
        Me.Panel1.Controls.Add(Me.mskClosureDate)
        Me.Panel1.Controls.Add(Me.txtcommencementDate)
        Me.Panel1.Controls.Add(Me.txtIndustryType)
        Me.Panel1.Controls.Add(Me.txtPostalAddr1)
        Me.Panel1.Controls.Add(Me.txtCodeNo)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtEstablishmentName)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 679)
        Me.Panel1.TabIndex = 12
        '
        'txtPostalAdrr2
        '
        Me.txtPostalAdrr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalAdrr2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalAdrr2.Location = New System.Drawing.Point(310, 101)
        Me.txtPostalAdrr2.Name = "txtPostalAdrr2"
        Me.txtPostalAdrr2.Size = New System.Drawing.Size(359, 20)
        Me.txtPostalAdrr2.TabIndex = 39
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(472, 1085)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(180, 20)
        Me.txtEmployerDesignation.TabIndex = 38
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerificationDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVerificationDate.Location = New System.Drawing.Point(56, 1080)
        Me.mskVerificationDate.Mask = "00/00/0000"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(104, 20)
        Me.mskVerificationDate.TabIndex = 37
        Me.mskVerificationDate.ValidatingType = GetType(Date)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 1080)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 15)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Date :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(267, 1125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 15)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Seal of the esablishment"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(380, 1085)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 15)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Designation"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(479, 1055)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 15)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Signature of the employer"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.sprPersonParticulars)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(7, 845)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(662, 198)
        Me.GroupBox4.TabIndex = 32
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "11. Particulars of the persons mentioned above , who are in change of and respons" & _
            "ible of the conduct of the business of the establishment"
        '
        'sprPersonParticulars
        '
        Me.sprPersonParticulars.About = "3.0.2004.2005"
        Me.sprPersonParticulars.AccessibleDescription = "sprPersonParticulars, Sheet1, Row 0, Column 0, "
        Me.sprPersonParticulars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPersonParticulars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPersonParticulars.ContextMenuStrip = Me.cnxtToSpread
        Me.sprPersonParticulars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars.Location = New System.Drawing.Point(12, 34)
        Me.sprPersonParticulars.Name = "sprPersonParticulars"
        Me.sprPersonParticulars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPersonParticulars.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPersonParticulars_Sheet1})
        Me.sprPersonParticulars.Size = New System.Drawing.Size(639, 155)
        Me.sprPersonParticulars.TabIndex = 14
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPersonParticulars.TextTipAppearance = TipAppearance1
        Me.sprPersonParticulars.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'cnxtToSpread
        '
        Me.cnxtToSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddrow, Me.mnudeleteRows, Me.mnuPrintSheet})
        Me.cnxtToSpread.Name = "cnxtToSpread"
        Me.cnxtToSpread.Size = New System.Drawing.Size(187, 70)
        '
        'mnuAddrow
        '
        Me.mnuAddrow.Name = "mnuAddrow"
        Me.mnuAddrow.Size = New System.Drawing.Size(186, 22)
        Me.mnuAddrow.Text = "Add Row(s)"
        '
        'mnudeleteRows
        '
        Me.mnudeleteRows.Name = "mnudeleteRows"
        Me.mnudeleteRows.Size = New System.Drawing.Size(186, 22)
        Me.mnudeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(186, 22)
        Me.mnuPrintSheet.Text = "Preview / Print Sheet"
        '
        'sprPersonParticulars_Sheet1
        '
        Me.sprPersonParticulars_Sheet1.Reset()
        Me.sprPersonParticulars_Sheet1.SheetName = "Sheet1"
        Me.sprPersonParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPersonParticulars_Sheet1.ColumnCount = 5
        Me.sprPersonParticulars_Sheet1.ColumnHeader.RowCount = 2
        Me.sprPersonParticulars_Sheet1.RowCount = 3
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name "
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Age"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's Name"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Residential Address"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date from which in position"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "(a)"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(b)"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(c)"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(d)"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(e)"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPersonParticulars_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPersonParticulars_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPersonParticulars_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprPersonParticulars_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprPersonParticulars_Sheet1.Columns.Get(0).Label = "(a)"
        Me.sprPersonParticulars_Sheet1.Columns.Get(0).Width = 248.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprPersonParticulars_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprPersonParticulars_Sheet1.Columns.Get(1).Label = "(b)"
        Me.sprPersonParticulars_Sheet1.Columns.Get(1).Width = 67.0!
        Me.sprPersonParticulars_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprPersonParticulars_Sheet1.Columns.Get(2).Label = "(c)"
        Me.sprPersonParticulars_Sheet1.Columns.Get(2).Width = 173.0!
        Me.sprPersonParticulars_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprPersonParticulars_Sheet1.Columns.Get(3).Label = "(d)"
        Me.sprPersonParticulars_Sheet1.Columns.Get(3).Width = 246.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprPersonParticulars_Sheet1.Columns.Get(4).CellType = MaskCellType1
        Me.sprPersonParticulars_Sheet1.Columns.Get(4).Label = "(e)"
        Me.sprPersonParticulars_Sheet1.Columns.Get(4).Width = 110.0!
        Me.sprPersonParticulars_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPersonParticulars_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPersonParticulars_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPersonParticulars_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPersonParticulars_Sheet1.Rows.Get(0).Height = 24.0!
        Me.sprPersonParticulars_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPersonParticulars_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPersonParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.sprManagerDetails)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 663)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(662, 180)
        Me.GroupBox3.TabIndex = 31
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "10. If registered under the Factories Act, Particulars of the Manager / Occupier"
        '
        'sprManagerDetails
        '
        Me.sprManagerDetails.About = "3.0.2004.2005"
        Me.sprManagerDetails.AccessibleDescription = "sprManagerDetails, Sheet1, Row 0, Column 0, Occupier"
        Me.sprManagerDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprManagerDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprManagerDetails.ContextMenuStrip = Me.cnxtToSpread
        Me.sprManagerDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails.Location = New System.Drawing.Point(12, 19)
        Me.sprManagerDetails.Name = "sprManagerDetails"
        Me.sprManagerDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprManagerDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprManagerDetails_Sheet1})
        Me.sprManagerDetails.Size = New System.Drawing.Size(639, 142)
        Me.sprManagerDetails.TabIndex = 14
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprManagerDetails.TextTipAppearance = TipAppearance2
        Me.sprManagerDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprManagerDetails_Sheet1
        '
        Me.sprManagerDetails_Sheet1.Reset()
        Me.sprManagerDetails_Sheet1.SheetName = "Sheet1"
        Me.sprManagerDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprManagerDetails_Sheet1.ColumnCount = 6
        Me.sprManagerDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprManagerDetails_Sheet1.RowCount = 2
        Me.sprManagerDetails_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Gainsboro
        Me.sprManagerDetails_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Navy
        Me.sprManagerDetails_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprManagerDetails_Sheet1.Cells.Get(0, 0).Value = "Occupier"
        Me.sprManagerDetails_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprManagerDetails_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Navy
        Me.sprManagerDetails_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprManagerDetails_Sheet1.Cells.Get(1, 0).Value = "Manager"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name "
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Age"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Father's Name"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Residential Address"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date from which in position"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(a)"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(b)"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(c)"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(d)"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "(e)"
        Me.sprManagerDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprManagerDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprManagerDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprManagerDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprManagerDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprManagerDetails_Sheet1.Columns.Get(0).Width = 129.0!
        Me.sprManagerDetails_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprManagerDetails_Sheet1.Columns.Get(1).Label = "(a)"
        Me.sprManagerDetails_Sheet1.Columns.Get(1).Width = 248.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 10000000.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprManagerDetails_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprManagerDetails_Sheet1.Columns.Get(2).Label = "(b)"
        Me.sprManagerDetails_Sheet1.Columns.Get(2).Width = 67.0!
        Me.sprManagerDetails_Sheet1.Columns.Get(3).CellType = TextCellType5
        Me.sprManagerDetails_Sheet1.Columns.Get(3).Label = "(c)"
        Me.sprManagerDetails_Sheet1.Columns.Get(3).Width = 173.0!
        Me.sprManagerDetails_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.sprManagerDetails_Sheet1.Columns.Get(4).Label = "(d)"
        Me.sprManagerDetails_Sheet1.Columns.Get(4).Width = 246.0!
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprManagerDetails_Sheet1.Columns.Get(5).CellType = MaskCellType2
        Me.sprManagerDetails_Sheet1.Columns.Get(5).Label = "(e)"
        Me.sprManagerDetails_Sheet1.Columns.Get(5).Width = 110.0!
        Me.sprManagerDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprManagerDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprManagerDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprManagerDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprManagerDetails_Sheet1.Rows.Get(0).Height = 24.0!
        Me.sprManagerDetails_Sheet1.Rows.Get(1).Height = 25.0!
        Me.sprManagerDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprManagerDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprManagerDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sprLesseeDetails)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(7, 473)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(662, 189)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "9. If on lease, Particulrs of lessees"
        '
        'sprLesseeDetails
        '
        Me.sprLesseeDetails.About = "3.0.2004.2005"
        Me.sprLesseeDetails.AccessibleDescription = "sprLesseeDetails, Sheet1, Row 0, Column 0, "
        Me.sprLesseeDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprLesseeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLesseeDetails.ContextMenuStrip = Me.cnxtToSpread
        Me.sprLesseeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails.Location = New System.Drawing.Point(12, 19)
        Me.sprLesseeDetails.Name = "sprLesseeDetails"
        Me.sprLesseeDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLesseeDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLesseeDetails_Sheet1})
        Me.sprLesseeDetails.Size = New System.Drawing.Size(644, 152)
        Me.sprLesseeDetails.TabIndex = 14
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLesseeDetails.TextTipAppearance = TipAppearance3
        '
        'sprLesseeDetails_Sheet1
        '
        Me.sprLesseeDetails_Sheet1.Reset()
        Me.sprLesseeDetails_Sheet1.SheetName = "Sheet1"
        Me.sprLesseeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLesseeDetails_Sheet1.ColumnCount = 5
        Me.sprLesseeDetails_Sheet1.ColumnHeader.RowCount = 2
        Me.sprLesseeDetails_Sheet1.RowCount = 3
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name "
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Age"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's Name"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Residential Address"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date from which in position"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "(a)"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(b)"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(c)"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(d)"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(e)"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprLesseeDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprLesseeDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLesseeDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprLesseeDetails_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprLesseeDetails_Sheet1.Columns.Get(0).Label = "(a)"
        Me.sprLesseeDetails_Sheet1.Columns.Get(0).Width = 185.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprLesseeDetails_Sheet1.Columns.Get(1).CellType = NumberCellType3
        Me.sprLesseeDetails_Sheet1.Columns.Get(1).Label = "(b)"
        Me.sprLesseeDetails_Sheet1.Columns.Get(1).Width = 67.0!
        Me.sprLesseeDetails_Sheet1.Columns.Get(2).CellType = TextCellType8
        Me.sprLesseeDetails_Sheet1.Columns.Get(2).Label = "(c)"
        Me.sprLesseeDetails_Sheet1.Columns.Get(2).Width = 173.0!
        Me.sprLesseeDetails_Sheet1.Columns.Get(3).CellType = TextCellType9
        Me.sprLesseeDetails_Sheet1.Columns.Get(3).Label = "(d)"
        Me.sprLesseeDetails_Sheet1.Columns.Get(3).Width = 246.0!
        MaskCellType3.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType3.Mask = "##/##/####"
        Me.sprLesseeDetails_Sheet1.Columns.Get(4).CellType = MaskCellType3
        Me.sprLesseeDetails_Sheet1.Columns.Get(4).Label = "(e)"
        Me.sprLesseeDetails_Sheet1.Columns.Get(4).Width = 110.0!
        Me.sprLesseeDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLesseeDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprLesseeDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprLesseeDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLesseeDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprLesseeDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLesseeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sprOwnerParticulars)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 252)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 220)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "8. Particulars of owners"
        '
        'sprOwnerParticulars
        '
        Me.sprOwnerParticulars.About = "3.0.2004.2005"
        Me.sprOwnerParticulars.AccessibleDescription = "sprOwnerParticulars, Sheet1, Row 0, Column 0, "
        Me.sprOwnerParticulars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOwnerParticulars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprOwnerParticulars.ContextMenuStrip = Me.cnxtToSpread
        Me.sprOwnerParticulars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars.Location = New System.Drawing.Point(10, 19)
        Me.sprOwnerParticulars.Name = "sprOwnerParticulars"
        Me.sprOwnerParticulars.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOwnerParticulars.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOwnerParticulars_Sheet1})
        Me.sprOwnerParticulars.Size = New System.Drawing.Size(641, 191)
        Me.sprOwnerParticulars.TabIndex = 14
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOwnerParticulars.TextTipAppearance = TipAppearance4
        '
        'sprOwnerParticulars_Sheet1
        '
        Me.sprOwnerParticulars_Sheet1.Reset()
        Me.sprOwnerParticulars_Sheet1.SheetName = "Sheet1"
        Me.sprOwnerParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprOwnerParticulars_Sheet1.ColumnCount = 6
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.RowCount = 2
        Me.sprOwnerParticulars_Sheet1.RowCount = 5
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name "
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Age"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Status "
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Father's Name"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Residential Address"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date from which in position"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "(a)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(b)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(c)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(d)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(e)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "(f)"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOwnerParticulars_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        Me.sprOwnerParticulars_Sheet1.Columns.Get(0).CellType = TextCellType10
        Me.sprOwnerParticulars_Sheet1.Columns.Get(0).Label = "(a)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(0).Width = 185.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 10000000.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprOwnerParticulars_Sheet1.Columns.Get(1).CellType = NumberCellType4
        Me.sprOwnerParticulars_Sheet1.Columns.Get(1).Label = "(b)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(1).Width = 67.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"Proprietor", "Partner", "Mg. Partner", "Mg. Director", "Director"}
        Me.sprOwnerParticulars_Sheet1.Columns.Get(2).CellType = ComboBoxCellType1
        Me.sprOwnerParticulars_Sheet1.Columns.Get(2).Label = "(c)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(2).Width = 113.0!
        Me.sprOwnerParticulars_Sheet1.Columns.Get(3).CellType = TextCellType11
        Me.sprOwnerParticulars_Sheet1.Columns.Get(3).Label = "(d)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(3).Width = 173.0!
        Me.sprOwnerParticulars_Sheet1.Columns.Get(4).CellType = TextCellType12
        Me.sprOwnerParticulars_Sheet1.Columns.Get(4).Label = "(e)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(4).Width = 246.0!
        MaskCellType4.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType4.Mask = "##/##/####"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(5).CellType = MaskCellType4
        Me.sprOwnerParticulars_Sheet1.Columns.Get(5).Label = "(f)"
        Me.sprOwnerParticulars_Sheet1.Columns.Get(5).Width = 110.0!
        Me.sprOwnerParticulars_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprOwnerParticulars_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOwnerParticulars_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprOwnerParticulars_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprOwnerParticulars_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprOwnerParticulars_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOwnerParticulars_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtWonerRun
        '
        Me.txtWonerRun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWonerRun.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWonerRun.Location = New System.Drawing.Point(310, 208)
        Me.txtWonerRun.Name = "txtWonerRun"
        Me.txtWonerRun.Size = New System.Drawing.Size(359, 20)
        Me.txtWonerRun.TabIndex = 27
        '
        'mskClosureDate
        '
        Me.mskClosureDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskClosureDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskClosureDate.Location = New System.Drawing.Point(310, 175)
        Me.mskClosureDate.Mask = "00/00/0000"
        Me.mskClosureDate.Name = "mskClosureDate"
        Me.mskClosureDate.Size = New System.Drawing.Size(148, 20)
        Me.mskClosureDate.TabIndex = 26
        Me.mskClosureDate.ValidatingType = GetType(Date)
        '
        'txtcommencementDate
        '
        Me.txtcommencementDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcommencementDate.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcommencementDate.Location = New System.Drawing.Point(310, 149)
        Me.txtcommencementDate.Name = "txtcommencementDate"
        Me.txtcommencementDate.Size = New System.Drawing.Size(359, 20)
        Me.txtcommencementDate.TabIndex = 25
        '
        'txtIndustryType
        '
        Me.txtIndustryType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndustryType.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndustryType.Location = New System.Drawing.Point(310, 123)
        Me.txtIndustryType.Name = "txtIndustryType"
        Me.txtIndustryType.Size = New System.Drawing.Size(359, 20)
        Me.txtIndustryType.TabIndex = 24
        '
        'txtPostalAddr1
        '
        Me.txtPostalAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalAddr1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalAddr1.Location = New System.Drawing.Point(310, 80)
        Me.txtPostalAddr1.Name = "txtPostalAddr1"
        Me.txtPostalAddr1.Size = New System.Drawing.Size(359, 20)
        Me.txtPostalAddr1.TabIndex = 23
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeNo.Location = New System.Drawing.Point(310, 34)
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(359, 20)
        Me.txtCodeNo.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(291, 30)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "7 . Whether run by the Owners or Lessees (if - by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      lessees , period of the lease should be indica" & _
            "ted)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(266, 15)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "6 . Date of closure by the previous management"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(303, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "5 . Date of first commencement of production/business"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(234, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "4 . Industry or business in which engaged."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 30)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "3 . Postal address of the establishment and its " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     branches / department , if a" & _
            "ny."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(283, 45)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "2 . Code No. of the establishment under the AP/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      Employees Povident Funds and miscellaneo" & _
            "us " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      Provisions Act, 1952."
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(310, 8)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(359, 20)
        Me.txtEstablishmentName.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(173, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "1 . Name  of the establishment"
        '
        'frmPFRegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPFRegistrationForm"
        Me.Text = "PF Registration Form"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.sprPersonParticulars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtToSpread.ResumeLayout(False)
        CType(Me.sprPersonParticulars_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.sprManagerDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprManagerDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.sprLesseeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLesseeDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.sprOwnerParticulars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOwnerParticulars_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtWonerRun As System.Windows.Forms.TextBox
    Friend WithEvents mskClosureDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtcommencementDate As System.Windows.Forms.TextBox
    Friend WithEvents txtIndustryType As System.Windows.Forms.TextBox
    Friend WithEvents txtPostalAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sprOwnerParticulars As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOwnerParticulars_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents sprLesseeDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLesseeDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents sprManagerDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprManagerDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents sprPersonParticulars As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPersonParticulars_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents mskVerificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPostalAdrr2 As System.Windows.Forms.TextBox
    Friend WithEvents cnxtToSpread As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
End Class
