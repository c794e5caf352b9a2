<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeNotEligbleForABRY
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeNotEligbleForABRY))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnShowAllEmployee = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPeriodTo = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblPeriodFrom = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.sprEmployee = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnShowAllEmployee)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblPeriodTo)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.lblPeriodFrom)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboFY)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1199, 196)
        Me.Panel1.TabIndex = 0
        '
        'btnShowAllEmployee
        '
        Me.btnShowAllEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllEmployee.ForeColor = System.Drawing.Color.Red
        Me.btnShowAllEmployee.Location = New System.Drawing.Point(852, 49)
        Me.btnShowAllEmployee.Name = "btnShowAllEmployee"
        Me.btnShowAllEmployee.Size = New System.Drawing.Size(327, 29)
        Me.btnShowAllEmployee.TabIndex = 131
        Me.btnShowAllEmployee.Text = "Show List for All EPF ABRY Employee"
        Me.btnShowAllEmployee.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(4, 113)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1188, 83)
        Me.Label5.TabIndex = 130
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(2, 3)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1195, 36)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Employee for which ABRY is Applicable and EPF Govt. Contribution Period of 24 Mon" & _
            "ths Completed as on Selected FY and Month of Salary Processing"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPeriodTo
        '
        Me.lblPeriodTo.AutoSize = True
        Me.lblPeriodTo.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPeriodTo.Location = New System.Drawing.Point(703, 54)
        Me.lblPeriodTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriodTo.Name = "lblPeriodTo"
        Me.lblPeriodTo.Size = New System.Drawing.Size(90, 18)
        Me.lblPeriodTo.TabIndex = 128
        Me.lblPeriodTo.Text = "31/03/2008"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(666, 54)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 18)
        Me.Label19.TabIndex = 127
        Me.Label19.Text = "To"
        '
        'lblPeriodFrom
        '
        Me.lblPeriodFrom.AutoSize = True
        Me.lblPeriodFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPeriodFrom.Location = New System.Drawing.Point(567, 54)
        Me.lblPeriodFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriodFrom.Name = "lblPeriodFrom"
        Me.lblPeriodFrom.Size = New System.Drawing.Size(90, 18)
        Me.lblPeriodFrom.TabIndex = 126
        Me.lblPeriodFrom.Text = "01/03/2008"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(427, 54)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(132, 18)
        Me.Label17.TabIndex = 125
        Me.Label17.Text = "for Period From"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(331, 50)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(85, 28)
        Me.cboMonth.TabIndex = 96
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(215, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Sal Month"
        '
        'cboFY
        '
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Items.AddRange(New Object() {"2022-2023", "2023-2024", "2024-2025"})
        Me.cboFY.Location = New System.Drawing.Point(52, 50)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(146, 28)
        Me.cboFY.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "F.Y."
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(0, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1195, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Important Note : "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnExportToExcel)
        Me.Panel2.Controls.Add(Me.sprEmployee)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1199, 427)
        Me.Panel2.TabIndex = 1
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcel.Location = New System.Drawing.Point(13, 346)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(296, 31)
        Me.btnExportToExcel.TabIndex = 3
        Me.btnExportToExcel.Text = "Export to Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'sprEmployee
        '
        Me.sprEmployee.About = "3.0.2004.2005"
        Me.sprEmployee.AccessibleDescription = "sprEmployee, Sheet1, Row 0, Column 0, "
        Me.sprEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmployee.Location = New System.Drawing.Point(13, 7)
        Me.sprEmployee.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEmployee.Name = "sprEmployee"
        Me.sprEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployee_Sheet1})
        Me.sprEmployee.Size = New System.Drawing.Size(1156, 283)
        Me.sprEmployee.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployee.TextTipAppearance = TipAppearance1
        Me.sprEmployee.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmployee.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprEmployee_Sheet1
        '
        Me.sprEmployee_Sheet1.Reset()
        Me.sprEmployee_Sheet1.SheetName = "Sheet1"
        Me.sprEmployee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployee_Sheet1.ColumnCount = 8
        Me.sprEmployee_Sheet1.RowCount = 20
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "UAN"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Eligible for EPF ABRY Scheme"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PF Reg. Date"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PF w.e.f. Date"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "EPF Govt. Contribution Completion Date"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Last Govt. Contribution Month"
        Me.sprEmployee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployee_Sheet1.ColumnHeader.Rows.Get(0).Height = 66.0!
        Me.sprEmployee_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprEmployee_Sheet1.Columns.Get(0).Label = "Employee ID"
        Me.sprEmployee_Sheet1.Columns.Get(0).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(0).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(0).Width = 95.0!
        Me.sprEmployee_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprEmployee_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprEmployee_Sheet1.Columns.Get(1).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(1).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(1).Width = 190.0!
        TextCellType3.MaxLength = 50
        Me.sprEmployee_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprEmployee_Sheet1.Columns.Get(2).Label = "UAN"
        Me.sprEmployee_Sheet1.Columns.Get(2).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(2).Width = 100.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprEmployee_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprEmployee_Sheet1.Columns.Get(3).Label = "Eligible for EPF ABRY Scheme"
        Me.sprEmployee_Sheet1.Columns.Get(3).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(3).Width = 70.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType1.TimeDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployee_Sheet1.Columns.Get(4).CellType = DateTimeCellType1
        Me.sprEmployee_Sheet1.Columns.Get(4).Label = "PF Reg. Date"
        Me.sprEmployee_Sheet1.Columns.Get(4).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(4).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(4).Visible = False
        Me.sprEmployee_Sheet1.Columns.Get(4).Width = 95.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType2.TimeDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployee_Sheet1.Columns.Get(5).CellType = DateTimeCellType2
        Me.sprEmployee_Sheet1.Columns.Get(5).Label = "PF w.e.f. Date"
        Me.sprEmployee_Sheet1.Columns.Get(5).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(5).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(5).Width = 85.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType3.TimeDefault = New Date(2022, 10, 18, 17, 7, 23, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployee_Sheet1.Columns.Get(6).CellType = DateTimeCellType3
        Me.sprEmployee_Sheet1.Columns.Get(6).Label = "EPF Govt. Contribution Completion Date"
        Me.sprEmployee_Sheet1.Columns.Get(6).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(6).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(6).Width = 104.0!
        Me.sprEmployee_Sheet1.Columns.Get(7).CellType = TextCellType4
        Me.sprEmployee_Sheet1.Columns.Get(7).Label = "Last Govt. Contribution Month"
        Me.sprEmployee_Sheet1.Columns.Get(7).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(7).Resizable = False
        Me.sprEmployee_Sheet1.Columns.Get(7).Width = 100.0!
        Me.sprEmployee_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEmployeeNotEligbleForABRY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 623)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmployeeNotEligbleForABRY"
        Me.Text = "Employee for which EPF ABRY Scheme Govt. Contribution Period Completed"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPeriodTo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblPeriodFrom As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents sprEmployee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnShowAllEmployee As System.Windows.Forms.Button
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
End Class
