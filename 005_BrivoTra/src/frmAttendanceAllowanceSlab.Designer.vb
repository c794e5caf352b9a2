<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttendanceAllowanceSlab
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
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblSlabNote = New System.Windows.Forms.Label()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprAllowanceSlab = New FarPoint.Win.Spread.FpSpread()
        Me.sprAllowanceSlab_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprAllowanceSlab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAllowanceSlab_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.lblSlabNote)
        Me.Panel1.Controls.Add(Me.lblFinancialYear)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.lblMonth)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 84)
        Me.Panel1.TabIndex = 0
        '
        'lblSlabNote
        '
        Me.lblSlabNote.BackColor = System.Drawing.Color.Transparent
        Me.lblSlabNote.Location = New System.Drawing.Point(4, 60)
        Me.lblSlabNote.Name = "lblSlabNote"
        Me.lblSlabNote.Size = New System.Drawing.Size(980, 18)
        Me.lblSlabNote.TabIndex = 21
        Me.lblSlabNote.Text = "Present days: Slab 1 24.25 or more (February 23.25), Slab 2 23.25 to 24 (22.25 to 23), Slab 3 22 to 23 (21.25 to 22). Production allowance: efficiency above 80% up to 81% earns the 75% amount, 81.01% or more the 100% amount."
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblHeading.Location = New System.Drawing.Point(4, 2)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(990, 20)
        Me.lblHeading.TabIndex = 20
        Me.lblHeading.Text = "Attendance Allowance Slab"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.BackColor = System.Drawing.Color.Transparent
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(4, 34)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(30, 13)
        Me.lblFinancialYear.Text = "F.Y."
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(38, 30)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 0
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.Location = New System.Drawing.Point(137, 34)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(105, 13)
        Me.lblMonth.Text = "Applicable From"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(246, 30)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(70, 21)
        Me.cboMonth.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(328, 29)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(400, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 23)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(472, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprAllowanceSlab
        '
        Me.sprAllowanceSlab.AccessibleDescription = ""
        Me.sprAllowanceSlab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAllowanceSlab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprAllowanceSlab.Location = New System.Drawing.Point(0, 84)
        Me.sprAllowanceSlab.Name = "sprAllowanceSlab"
        Me.sprAllowanceSlab.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAllowanceSlab_Sheet1})
        Me.sprAllowanceSlab.Size = New System.Drawing.Size(1000, 480)
        Me.sprAllowanceSlab.TabIndex = 5
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAllowanceSlab.TextTipAppearance = TipAppearance1
        '
        'sprAllowanceSlab_Sheet1
        '
        Me.sprAllowanceSlab_Sheet1.Reset()
        Me.sprAllowanceSlab_Sheet1.SheetName = "Sheet1"
        Me.sprAllowanceSlab_Sheet1.ColumnCount = 10
        Me.sprAllowanceSlab_Sheet1.RowCount = 0
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp. Code"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Slab 1 Per Day"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Slab 1 Monthly Fix"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Slab 2 Per Day"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Slab 2 Monthly Fix"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Slab 3 Per Day"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Slab 3 Monthly Fix"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Production 75%"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Production 100%"
        Me.sprAllowanceSlab_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAllowanceSlab_Sheet1.Columns.Get(0).Locked = True
        Me.sprAllowanceSlab_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprAllowanceSlab_Sheet1.Columns.Get(1).Locked = True
        Me.sprAllowanceSlab_Sheet1.Columns.Get(1).Width = 190.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 9999999999.0
        NumberCellType1.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprAllowanceSlab_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(2).Width = 80.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 9999999999.0
        NumberCellType2.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprAllowanceSlab_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(3).Width = 80.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 9999999999.0
        NumberCellType3.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprAllowanceSlab_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(4).Width = 80.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 9999999999.0
        NumberCellType4.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprAllowanceSlab_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(5).Width = 80.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 9999999999.0
        NumberCellType5.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(6).CellType = NumberCellType5
        Me.sprAllowanceSlab_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(6).Width = 80.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 9999999999.0
        NumberCellType6.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.sprAllowanceSlab_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(7).Width = 80.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 9999999999.0
        NumberCellType7.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.sprAllowanceSlab_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(8).Width = 80.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 9999999999.0
        NumberCellType8.MinimumValue = 0.0
        Me.sprAllowanceSlab_Sheet1.Columns.Get(9).CellType = NumberCellType8
        Me.sprAllowanceSlab_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAllowanceSlab_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprAllowanceSlab_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAllowanceSlab_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprAllowanceSlab_Sheet1.Rows.Default.Height = 22.0!
        Me.sprAllowanceSlab_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmAttendanceAllowanceSlab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1000, 564)
        Me.Controls.Add(Me.sprAllowanceSlab)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAttendanceAllowanceSlab"
        Me.Text = "Attendance Allowance Slab"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprAllowanceSlab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAllowanceSlab_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblSlabNote As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprAllowanceSlab As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAllowanceSlab_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
