<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCharts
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblChart = New System.Windows.Forms.Label()
        Me.cboChart = New System.Windows.Forms.ComboBox()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.btnShowChart = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprChartData = New FarPoint.Win.Spread.FpSpread()
        Me.sprChartData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprChartData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChartData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.lblChart)
        Me.Panel1.Controls.Add(Me.cboChart)
        Me.Panel1.Controls.Add(Me.lblFinancialYear)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.lblMonth)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.btnShowChart)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 64)
        Me.Panel1.TabIndex = 0
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblHeading.Location = New System.Drawing.Point(4, 2)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(890, 20)
        Me.lblHeading.TabIndex = 20
        Me.lblHeading.Text = "Graphs / Charts"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblChart
        '
        Me.lblChart.AutoSize = True
        Me.lblChart.BackColor = System.Drawing.Color.Transparent
        Me.lblChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChart.Location = New System.Drawing.Point(4, 34)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(35, 13)
        Me.lblChart.Text = "Chart"
        '
        'cboChart
        '
        Me.cboChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboChart.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboChart.FormattingEnabled = True
        Me.cboChart.Location = New System.Drawing.Point(43, 30)
        Me.cboChart.Name = "cboChart"
        Me.cboChart.Size = New System.Drawing.Size(170, 21)
        Me.cboChart.TabIndex = 0
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.BackColor = System.Drawing.Color.Transparent
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(225, 34)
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
        Me.cboFinancialYear.Location = New System.Drawing.Point(259, 30)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 1
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.Location = New System.Drawing.Point(358, 34)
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
        Me.cboMonth.Location = New System.Drawing.Point(397, 30)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(60, 21)
        Me.cboMonth.TabIndex = 2
        '
        'btnShowChart
        '
        Me.btnShowChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShowChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowChart.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnShowChart.Location = New System.Drawing.Point(469, 29)
        Me.btnShowChart.Name = "btnShowChart"
        Me.btnShowChart.Size = New System.Drawing.Size(77, 23)
        Me.btnShowChart.TabIndex = 3
        Me.btnShowChart.Text = "&Show Chart"
        Me.btnShowChart.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(550, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(622, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprChartData
        '
        Me.sprChartData.AccessibleDescription = ""
        Me.sprChartData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprChartData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChartData.Location = New System.Drawing.Point(0, 64)
        Me.sprChartData.Name = "sprChartData"
        Me.sprChartData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChartData_Sheet1})
        Me.sprChartData.Size = New System.Drawing.Size(900, 480)
        Me.sprChartData.TabIndex = 6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChartData.TextTipAppearance = TipAppearance1
        '
        'sprChartData_Sheet1
        '
        Me.sprChartData_Sheet1.Reset()
        Me.sprChartData_Sheet1.SheetName = "Sheet1"
        Me.sprChartData_Sheet1.ColumnCount = 3
        Me.sprChartData_Sheet1.RowCount = 0
        Me.sprChartData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Department"
        Me.sprChartData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Gross Salary"
        Me.sprChartData_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Net Salary"
        Me.sprChartData_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprChartData_Sheet1.Columns.Get(0).Locked = True
        Me.sprChartData_Sheet1.Columns.Get(0).Width = 220.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 9999999999.0
        NumberCellType1.MinimumValue = 0.0
        Me.sprChartData_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprChartData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprChartData_Sheet1.Columns.Get(1).Locked = True
        Me.sprChartData_Sheet1.Columns.Get(1).Width = 110.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 9999999999.0
        NumberCellType2.MinimumValue = 0.0
        Me.sprChartData_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprChartData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprChartData_Sheet1.Columns.Get(2).Locked = True
        Me.sprChartData_Sheet1.Columns.Get(2).Width = 110.0!
        Me.sprChartData_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprChartData_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprChartData_Sheet1.Rows.Default.Height = 22.0!
        Me.sprChartData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCharts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(900, 544)
        Me.Controls.Add(Me.sprChartData)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCharts"
        Me.Text = "Graphs / Charts"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprChartData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChartData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblChart As System.Windows.Forms.Label
    Friend WithEvents cboChart As System.Windows.Forms.ComboBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowChart As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprChartData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChartData_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
