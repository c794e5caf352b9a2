<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOvertimeCalCul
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
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprOvertime = New FarPoint.Win.Spread.FpSpread()
        Me.sprOvertime_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprOvertime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOvertime_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.lblMonth)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 64)
        Me.Panel1.TabIndex = 0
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
        Me.lblHeading.Text = "Overtime Computation Sheet"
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
        Me.lblMonth.Size = New System.Drawing.Size(35, 13)
        Me.lblMonth.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(176, 30)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(70, 21)
        Me.cboMonth.TabIndex = 1
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(258, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 23)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExport.Location = New System.Drawing.Point(330, 29)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(68, 23)
        Me.btnExport.TabIndex = 3
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(402, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprOvertime
        '
        Me.sprOvertime.AccessibleDescription = ""
        Me.sprOvertime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOvertime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprOvertime.Location = New System.Drawing.Point(0, 64)
        Me.sprOvertime.Name = "sprOvertime"
        Me.sprOvertime.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOvertime_Sheet1})
        Me.sprOvertime.Size = New System.Drawing.Size(1000, 480)
        Me.sprOvertime.TabIndex = 5
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOvertime.TextTipAppearance = TipAppearance1
        '
        'sprOvertime_Sheet1
        '
        Me.sprOvertime_Sheet1.Reset()
        Me.sprOvertime_Sheet1.SheetName = "Sheet1"
        Me.sprOvertime_Sheet1.ColumnCount = 11
        Me.sprOvertime_Sheet1.RowCount = 0
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Emp. Code"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "OT Hrs"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Rate / Hr"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Holiday OT Hrs"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Holiday Rate"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Weekly Off OT Hrs"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Weekly Off Rate"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Weekly Off cum Holiday OT Hrs"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Weekly Off cum Holiday Rate"
        Me.sprOvertime_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Overtime Amount"
        Me.sprOvertime_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOvertime_Sheet1.Columns.Get(0).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprOvertime_Sheet1.Columns.Get(1).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(1).Width = 190.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 9999999999.0
        NumberCellType1.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprOvertime_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(2).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(2).Width = 60.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 9999999999.0
        NumberCellType2.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprOvertime_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(3).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(3).Width = 65.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 9999999999.0
        NumberCellType3.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprOvertime_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(4).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(4).Width = 65.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 9999999999.0
        NumberCellType4.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprOvertime_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(5).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(5).Width = 65.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 9999999999.0
        NumberCellType5.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(6).CellType = NumberCellType5
        Me.sprOvertime_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(6).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(6).Width = 65.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 9999999999.0
        NumberCellType6.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.sprOvertime_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(7).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(7).Width = 65.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 9999999999.0
        NumberCellType7.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.sprOvertime_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(8).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(8).Width = 75.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 9999999999.0
        NumberCellType8.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(9).CellType = NumberCellType8
        Me.sprOvertime_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(9).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(9).Width = 75.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 9999999999.0
        NumberCellType9.MinimumValue = 0.0
        Me.sprOvertime_Sheet1.Columns.Get(10).CellType = NumberCellType9
        Me.sprOvertime_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOvertime_Sheet1.Columns.Get(10).Locked = True
        Me.sprOvertime_Sheet1.Columns.Get(10).Width = 90.0!
        Me.sprOvertime_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOvertime_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprOvertime_Sheet1.Rows.Default.Height = 22.0!
        Me.sprOvertime_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmOvertimeCalCul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1000, 544)
        Me.Controls.Add(Me.sprOvertime)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmOvertimeCalCul"
        Me.Text = "Overtime Computation Sheet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprOvertime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOvertime_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprOvertime As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOvertime_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
