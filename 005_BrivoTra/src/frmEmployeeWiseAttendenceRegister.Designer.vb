<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeWiseAttendenceRegister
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
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprEmployeeAttendance = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployeeAttendance_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprEmployeeAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployeeAttendance_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.lblEmployee)
        Me.Panel1.Controls.Add(Me.cboEmployee)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnExport)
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
        Me.lblHeading.Text = "Employee wise Attendance Register"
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
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployee.Location = New System.Drawing.Point(137, 34)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(56, 13)
        Me.lblEmployee.Text = "Employee"
        '
        'cboEmployee
        '
        Me.cboEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployee.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboEmployee.FormattingEnabled = True
        Me.cboEmployee.Location = New System.Drawing.Point(197, 30)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.Size = New System.Drawing.Size(260, 21)
        Me.cboEmployee.TabIndex = 1
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(469, 29)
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
        Me.btnExport.Location = New System.Drawing.Point(541, 29)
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
        Me.btnClose.Location = New System.Drawing.Point(613, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprEmployeeAttendance
        '
        Me.sprEmployeeAttendance.AccessibleDescription = ""
        Me.sprEmployeeAttendance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeAttendance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprEmployeeAttendance.Location = New System.Drawing.Point(0, 64)
        Me.sprEmployeeAttendance.Name = "sprEmployeeAttendance"
        Me.sprEmployeeAttendance.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeAttendance_Sheet1})
        Me.sprEmployeeAttendance.Size = New System.Drawing.Size(900, 480)
        Me.sprEmployeeAttendance.TabIndex = 5
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeAttendance.TextTipAppearance = TipAppearance1
        '
        'sprEmployeeAttendance_Sheet1
        '
        Me.sprEmployeeAttendance_Sheet1.Reset()
        Me.sprEmployeeAttendance_Sheet1.SheetName = "Sheet1"
        Me.sprEmployeeAttendance_Sheet1.ColumnCount = 10
        Me.sprEmployeeAttendance_Sheet1.RowCount = 0
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Working Days"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Present Days"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Weekly Offs"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Paid Holidays"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Leaves"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Unpaid Leaves"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Lay Off"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Extra Working Days"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Overtime Hrs"
        Me.sprEmployeeAttendance_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(0).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(0).Width = 60.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 9999999999.0
        NumberCellType1.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(1).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(1).Width = 70.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 9999999999.0
        NumberCellType2.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(2).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(2).Width = 70.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 9999999999.0
        NumberCellType3.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(3).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(3).Width = 70.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 9999999999.0
        NumberCellType4.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(4).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(4).Width = 70.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 9999999999.0
        NumberCellType5.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(5).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(5).Width = 70.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 9999999999.0
        NumberCellType6.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(6).CellType = NumberCellType6
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(6).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(6).Width = 70.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 9999999999.0
        NumberCellType7.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(7).CellType = NumberCellType7
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(7).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(7).Width = 70.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 9999999999.0
        NumberCellType8.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(8).CellType = NumberCellType8
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(8).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(8).Width = 70.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 9999999999.0
        NumberCellType9.MinimumValue = 0.0
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(9).CellType = NumberCellType9
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(9).Locked = True
        Me.sprEmployeeAttendance_Sheet1.Columns.Get(9).Width = 70.0!
        Me.sprEmployeeAttendance_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeAttendance_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeAttendance_Sheet1.Rows.Default.Height = 22.0!
        Me.sprEmployeeAttendance_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEmployeeWiseAttendenceRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(900, 544)
        Me.Controls.Add(Me.sprEmployeeAttendance)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEmployeeWiseAttendenceRegister"
        Me.Text = "Employee wise Attendance Register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprEmployeeAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeAttendance_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents cboEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprEmployeeAttendance As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeAttendance_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
