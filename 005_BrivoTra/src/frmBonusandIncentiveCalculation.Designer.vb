<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBonusandIncentiveCalculation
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.lblmskBonusDate = New System.Windows.Forms.Label()
        Me.mskBonusDate = New System.Windows.Forms.MaskedTextBox()
        Me.lbltxtBonusPercent = New System.Windows.Forms.Label()
        Me.txtBonusPercent = New System.Windows.Forms.TextBox()
        Me.lbltxtBonusDescription = New System.Windows.Forms.Label()
        Me.txtBonusDescription = New System.Windows.Forms.TextBox()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprBonus = New FarPoint.Win.Spread.FpSpread()
        Me.sprBonus_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprBonus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBonus_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.lblFinancialYear)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.lblmskBonusDate)
        Me.Panel1.Controls.Add(Me.mskBonusDate)
        Me.Panel1.Controls.Add(Me.lbltxtBonusPercent)
        Me.Panel1.Controls.Add(Me.txtBonusPercent)
        Me.Panel1.Controls.Add(Me.lbltxtBonusDescription)
        Me.Panel1.Controls.Add(Me.txtBonusDescription)
        Me.Panel1.Controls.Add(Me.btnCompute)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1100, 64)
        Me.Panel1.TabIndex = 0
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblHeading.Location = New System.Drawing.Point(4, 2)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(1090, 20)
        Me.lblHeading.TabIndex = 20
        Me.lblHeading.Text = "Bonus and Incentive Sheet"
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
        'lblmskBonusDate
        '
        Me.lblmskBonusDate.AutoSize = True
        Me.lblmskBonusDate.BackColor = System.Drawing.Color.Transparent
        Me.lblmskBonusDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmskBonusDate.Location = New System.Drawing.Point(137, 34)
        Me.lblmskBonusDate.Name = "lblmskBonusDate"
        Me.lblmskBonusDate.Size = New System.Drawing.Size(70, 13)
        Me.lblmskBonusDate.Text = "Bonus Date"
        '
        'mskBonusDate
        '
        Me.mskBonusDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskBonusDate.Location = New System.Drawing.Point(211, 30)
        Me.mskBonusDate.Mask = "##/##/####"
        Me.mskBonusDate.Name = "mskBonusDate"
        Me.mskBonusDate.Size = New System.Drawing.Size(80, 20)
        Me.mskBonusDate.TabIndex = 1
        '
        'lbltxtBonusPercent
        '
        Me.lbltxtBonusPercent.AutoSize = True
        Me.lbltxtBonusPercent.BackColor = System.Drawing.Color.Transparent
        Me.lbltxtBonusPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltxtBonusPercent.Location = New System.Drawing.Point(303, 34)
        Me.lbltxtBonusPercent.Name = "lbltxtBonusPercent"
        Me.lbltxtBonusPercent.Size = New System.Drawing.Size(49, 13)
        Me.lbltxtBonusPercent.Text = "Bonus %"
        '
        'txtBonusPercent
        '
        Me.txtBonusPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBonusPercent.Location = New System.Drawing.Point(356, 30)
        Me.txtBonusPercent.Name = "txtBonusPercent"
        Me.txtBonusPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtBonusPercent.TabIndex = 2
        '
        'lbltxtBonusDescription
        '
        Me.lbltxtBonusDescription.AutoSize = True
        Me.lbltxtBonusDescription.BackColor = System.Drawing.Color.Transparent
        Me.lbltxtBonusDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltxtBonusDescription.Location = New System.Drawing.Point(418, 34)
        Me.lbltxtBonusDescription.Name = "lbltxtBonusDescription"
        Me.lbltxtBonusDescription.Size = New System.Drawing.Size(77, 13)
        Me.lbltxtBonusDescription.Text = "Description"
        '
        'txtBonusDescription
        '
        Me.txtBonusDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBonusDescription.Location = New System.Drawing.Point(499, 30)
        Me.txtBonusDescription.Name = "txtBonusDescription"
        Me.txtBonusDescription.Size = New System.Drawing.Size(160, 20)
        Me.txtBonusDescription.TabIndex = 3
        '
        'btnCompute
        '
        Me.btnCompute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCompute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompute.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCompute.Location = New System.Drawing.Point(671, 29)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(68, 23)
        Me.btnCompute.TabIndex = 4
        Me.btnCompute.Text = "C&ompute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(743, 29)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(815, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 23)
        Me.btnPrint.TabIndex = 6
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExport.Location = New System.Drawing.Point(887, 29)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(68, 23)
        Me.btnExport.TabIndex = 7
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(959, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprBonus
        '
        Me.sprBonus.AccessibleDescription = ""
        Me.sprBonus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBonus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprBonus.Location = New System.Drawing.Point(0, 64)
        Me.sprBonus.Name = "sprBonus"
        Me.sprBonus.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBonus_Sheet1})
        Me.sprBonus.Size = New System.Drawing.Size(1100, 480)
        Me.sprBonus.TabIndex = 9
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBonus.TextTipAppearance = TipAppearance1
        '
        'sprBonus_Sheet1
        '
        Me.sprBonus_Sheet1.Reset()
        Me.sprBonus_Sheet1.SheetName = "Sheet1"
        Me.sprBonus_Sheet1.ColumnCount = 7
        Me.sprBonus_Sheet1.RowCount = 0
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp. Code"
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gross Salary of F.Y."
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Bonus / Incentive"
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Advance Adjusted"
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Loan Adjusted"
        Me.sprBonus_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Bonus Payable"
        Me.sprBonus_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBonus_Sheet1.Columns.Get(0).Locked = True
        Me.sprBonus_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprBonus_Sheet1.Columns.Get(1).Locked = True
        Me.sprBonus_Sheet1.Columns.Get(1).Width = 200.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 9999999999.0
        NumberCellType1.MinimumValue = 0.0
        Me.sprBonus_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprBonus_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBonus_Sheet1.Columns.Get(2).Locked = True
        Me.sprBonus_Sheet1.Columns.Get(2).Width = 100.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 9999999999.0
        NumberCellType2.MinimumValue = 0.0
        Me.sprBonus_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprBonus_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBonus_Sheet1.Columns.Get(3).Width = 100.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 9999999999.0
        NumberCellType3.MinimumValue = 0.0
        Me.sprBonus_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprBonus_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBonus_Sheet1.Columns.Get(4).Width = 90.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 9999999999.0
        NumberCellType4.MinimumValue = 0.0
        Me.sprBonus_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprBonus_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBonus_Sheet1.Columns.Get(5).Width = 90.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 9999999999.0
        NumberCellType5.MinimumValue = 0.0
        Me.sprBonus_Sheet1.Columns.Get(6).CellType = NumberCellType5
        Me.sprBonus_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBonus_Sheet1.Columns.Get(6).Locked = True
        Me.sprBonus_Sheet1.Columns.Get(6).Width = 100.0!
        Me.sprBonus_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBonus_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprBonus_Sheet1.Rows.Default.Height = 22.0!
        Me.sprBonus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmBonusandIncentiveCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1100, 544)
        Me.Controls.Add(Me.sprBonus)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmBonusandIncentiveCalculation"
        Me.Text = "Bonus and Incentive Sheet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprBonus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBonus_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblmskBonusDate As System.Windows.Forms.Label
    Friend WithEvents mskBonusDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbltxtBonusPercent As System.Windows.Forms.Label
    Friend WithEvents txtBonusPercent As System.Windows.Forms.TextBox
    Friend WithEvents lbltxtBonusDescription As System.Windows.Forms.Label
    Friend WithEvents txtBonusDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprBonus As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBonus_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
