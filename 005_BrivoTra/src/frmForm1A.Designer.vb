<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm1A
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm1A))
        Dim TipAppearance25 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmdbulkPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboEmpname = New System.Windows.Forms.ComboBox()
        Me.mskDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.txtEmployerCode = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmployerAdd2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerAdd1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SprDeclaration = New FarPoint.Win.Spread.FpSpread()
        Me.SprDeclaration_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtInsuranceNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SprDeclaration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprDeclaration_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPreview)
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
        Me.Panel2.Size = New System.Drawing.Size(870, 86)
        Me.Panel2.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(262, 53)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(132, 52)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(62, 23)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(299, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(152, 23)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "FORM  1A"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(67, 53)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 23)
        Me.btnDelete.TabIndex = 1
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
        Me.cmdbulkPrint.Location = New System.Drawing.Point(197, 53)
        Me.cmdbulkPrint.Name = "cmdbulkPrint"
        Me.cmdbulkPrint.Size = New System.Drawing.Size(62, 23)
        Me.cmdbulkPrint.TabIndex = 3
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
        Me.btnSave.Location = New System.Drawing.Point(3, 53)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(62, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(324, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "(Regulation 15A)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(283, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "FAMILY DECLARATION FORM"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboEmpname)
        Me.Panel1.Controls.Add(Me.mskDate1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtEmployerName)
        Me.Panel1.Controls.Add(Me.txtEmployerCode)
        Me.Panel1.Controls.Add(Me.mskDate)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtEmployerAdd2)
        Me.Panel1.Controls.Add(Me.txtEmployerAdd1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.SprDeclaration)
        Me.Panel1.Controls.Add(Me.txtInsuranceNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(870, 667)
        Me.Panel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 408)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(759, 79)
        Me.Label6.TabIndex = 230
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'cboEmpname
        '
        Me.cboEmpname.FormattingEnabled = True
        Me.cboEmpname.Location = New System.Drawing.Point(167, 8)
        Me.cboEmpname.Name = "cboEmpname"
        Me.cboEmpname.Size = New System.Drawing.Size(299, 23)
        Me.cboEmpname.TabIndex = 229
        '
        'mskDate1
        '
        Me.mskDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate1.Location = New System.Drawing.Point(580, 311)
        Me.mskDate1.Mask = "00/00/0000"
        Me.mskDate1.Name = "mskDate1"
        Me.mskDate1.Size = New System.Drawing.Size(129, 21)
        Me.mskDate1.TabIndex = 8
        Me.mskDate1.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(506, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 228
        Me.Label3.Text = "Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(484, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 15)
        Me.Label5.TabIndex = 227
        Me.Label5.Text = "Insurance Number"
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Location = New System.Drawing.Point(580, 288)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(129, 21)
        Me.txtDesignation.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(5, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 15)
        Me.Label8.TabIndex = 203
        Me.Label8.Text = "Employer's  Code No."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(504, 288)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 15)
        Me.Label7.TabIndex = 213
        Me.Label7.Text = "Designation"
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Location = New System.Drawing.Point(133, 285)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(365, 21)
        Me.txtEmployerName.TabIndex = 2
        '
        'txtEmployerCode
        '
        Me.txtEmployerCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerCode.Location = New System.Drawing.Point(133, 357)
        Me.txtEmployerCode.Name = "txtEmployerCode"
        Me.txtEmployerCode.Size = New System.Drawing.Size(138, 21)
        Me.txtEmployerCode.TabIndex = 5
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Location = New System.Drawing.Point(133, 384)
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(138, 21)
        Me.mskDate.TabIndex = 6
        Me.mskDate.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 386)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 15)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "Date"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(5, 309)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 15)
        Me.Label10.TabIndex = 204
        Me.Label10.Text = "Employer's  Addres :"
        '
        'txtEmployerAdd2
        '
        Me.txtEmployerAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd2.Location = New System.Drawing.Point(133, 334)
        Me.txtEmployerAdd2.Name = "txtEmployerAdd2"
        Me.txtEmployerAdd2.Size = New System.Drawing.Size(365, 21)
        Me.txtEmployerAdd2.TabIndex = 4
        '
        'txtEmployerAdd1
        '
        Me.txtEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd1.Location = New System.Drawing.Point(133, 311)
        Me.txtEmployerAdd1.Name = "txtEmployerAdd1"
        Me.txtEmployerAdd1.Size = New System.Drawing.Size(365, 21)
        Me.txtEmployerAdd1.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(3, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(713, 45)
        Me.Label15.TabIndex = 223
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(5, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 15)
        Me.Label11.TabIndex = 202
        Me.Label11.Text = "Employer's  Name :"
        '
        'SprDeclaration
        '
        Me.SprDeclaration.About = "3.0.2004.2005"
        Me.SprDeclaration.AccessibleDescription = "SprDeclaration, Sheet1, Row 0, Column 0, "
        Me.SprDeclaration.BackColor = System.Drawing.Color.Transparent
        Me.SprDeclaration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprDeclaration.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprDeclaration.Location = New System.Drawing.Point(4, 37)
        Me.SprDeclaration.Name = "SprDeclaration"
        Me.SprDeclaration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SprDeclaration.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprDeclaration_Sheet1})
        Me.SprDeclaration.Size = New System.Drawing.Size(705, 184)
        Me.SprDeclaration.TabIndex = 226
        TipAppearance25.BackColor = System.Drawing.SystemColors.Info
        TipAppearance25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance25.ForeColor = System.Drawing.SystemColors.InfoText
        Me.SprDeclaration.TextTipAppearance = TipAppearance25
        '
        'SprDeclaration_Sheet1
        '
        Me.SprDeclaration_Sheet1.Reset()
        Me.SprDeclaration_Sheet1.SheetName = "Sheet1"
        Me.SprDeclaration_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprDeclaration_Sheet1.ColumnCount = 5
        Me.SprDeclaration_Sheet1.RowCount = 7
        Me.SprDeclaration_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Sl. No."
        Me.SprDeclaration_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name"
        Me.SprDeclaration_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date of birth"
        Me.SprDeclaration_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Relationship with insured person"
        Me.SprDeclaration_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "*Whether residing with him/her or not"
        Me.SprDeclaration_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprDeclaration_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SprDeclaration_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprDeclaration_Sheet1.Columns.Get(0).Label = "Sl. No."
        Me.SprDeclaration_Sheet1.Columns.Get(0).Visible = False
        Me.SprDeclaration_Sheet1.Columns.Get(0).Width = 40.0!
        Me.SprDeclaration_Sheet1.Columns.Get(1).Label = "Name"
        Me.SprDeclaration_Sheet1.Columns.Get(1).Width = 259.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 6, 20, 12, 52, 13, 0)
        DateTimeCellType1.TimeDefault = New Date(2009, 6, 20, 12, 52, 13, 0)
        Me.SprDeclaration_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.SprDeclaration_Sheet1.Columns.Get(2).Label = "Date of birth"
        Me.SprDeclaration_Sheet1.Columns.Get(2).Width = 112.0!
        Me.SprDeclaration_Sheet1.Columns.Get(3).Label = "Relationship with insured person"
        Me.SprDeclaration_Sheet1.Columns.Get(3).Width = 138.0!
        Me.SprDeclaration_Sheet1.Columns.Get(4).Label = "*Whether residing with him/her or not"
        Me.SprDeclaration_Sheet1.Columns.Get(4).Width = 142.0!
        Me.SprDeclaration_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprDeclaration_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.SprDeclaration_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprDeclaration_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SprDeclaration_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprDeclaration_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SprDeclaration_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtInsuranceNo
        '
        Me.txtInsuranceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInsuranceNo.Location = New System.Drawing.Point(599, 8)
        Me.txtInsuranceNo.Name = "txtInsuranceNo"
        Me.txtInsuranceNo.Size = New System.Drawing.Size(110, 21)
        Me.txtInsuranceNo.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 15)
        Me.Label4.TabIndex = 220
        Me.Label4.Text = "Name of the insured person"
        '
        'frmForm1A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(870, 753)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmForm1A"
        Me.Text = "frmForm1A"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SprDeclaration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprDeclaration_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cmdbulkPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents SprDeclaration As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprDeclaration_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtInsuranceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents mskDate1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboEmpname As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
