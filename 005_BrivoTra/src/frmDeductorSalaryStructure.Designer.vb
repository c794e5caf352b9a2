<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeductorSalaryStructure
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
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.grpYearRange = New System.Windows.Forms.GroupBox()
        Me.lblStartingYear = New System.Windows.Forms.Label()
        Me.cboStartingYear = New System.Windows.Forms.ComboBox()
        Me.lblMonthStartFrom = New System.Windows.Forms.Label()
        Me.cboMonthStartFrom = New System.Windows.Forms.ComboBox()
        Me.lblMonthEndAt = New System.Windows.Forms.Label()
        Me.cboMonthEndAt = New System.Windows.Forms.ComboBox()
        Me.lblMonthOf = New System.Windows.Forms.Label()
        Me.cboMonthOf = New System.Windows.Forms.ComboBox()
        Me.lblWeekStartFrom = New System.Windows.Forms.Label()
        Me.cboWeekStartFrom = New System.Windows.Forms.ComboBox()
        Me.lblWeekEndAt = New System.Windows.Forms.Label()
        Me.cboWeekEndAt = New System.Windows.Forms.ComboBox()
        Me.lblPredefinedHeads = New System.Windows.Forms.Label()
        Me.lstPredefinedHeads = New System.Windows.Forms.ListBox()
        Me.btnAddEarning = New System.Windows.Forms.Button()
        Me.btnAddDeduction = New System.Windows.Forms.Button()
        Me.sprEarnings = New FarPoint.Win.Spread.FpSpread()
        Me.sprEarnings_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprDeductions = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeductions_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.grpYearRange.SuspendLayout()
        CType(Me.sprEarnings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEarnings_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.lblFinancialYear)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.grpYearRange)
        Me.Panel1.Controls.Add(Me.lblPredefinedHeads)
        Me.Panel1.Controls.Add(Me.lstPredefinedHeads)
        Me.Panel1.Controls.Add(Me.btnAddEarning)
        Me.Panel1.Controls.Add(Me.btnAddDeduction)
        Me.Panel1.Controls.Add(Me.sprEarnings)
        Me.Panel1.Controls.Add(Me.sprDeductions)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(950, 560)
        Me.Panel1.TabIndex = 0
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblDeductorName.Location = New System.Drawing.Point(4, 4)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(940, 20)
        Me.lblDeductorName.TabIndex = 20
        Me.lblDeductorName.Text = "Salary Structure"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.BackColor = System.Drawing.Color.Transparent
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(8, 34)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(30, 13)
        Me.lblFinancialYear.Text = "F.Y."
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.Location = New System.Drawing.Point(44, 30)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 0
        '
        'grpYearRange
        '
        Me.grpYearRange.BackColor = System.Drawing.Color.Transparent
        Me.grpYearRange.Controls.Add(Me.lblStartingYear)
        Me.grpYearRange.Controls.Add(Me.cboStartingYear)
        Me.grpYearRange.Controls.Add(Me.lblMonthStartFrom)
        Me.grpYearRange.Controls.Add(Me.cboMonthStartFrom)
        Me.grpYearRange.Controls.Add(Me.lblMonthEndAt)
        Me.grpYearRange.Controls.Add(Me.cboMonthEndAt)
        Me.grpYearRange.Controls.Add(Me.lblMonthOf)
        Me.grpYearRange.Controls.Add(Me.cboMonthOf)
        Me.grpYearRange.Controls.Add(Me.lblWeekStartFrom)
        Me.grpYearRange.Controls.Add(Me.cboWeekStartFrom)
        Me.grpYearRange.Controls.Add(Me.lblWeekEndAt)
        Me.grpYearRange.Controls.Add(Me.cboWeekEndAt)
        Me.grpYearRange.Location = New System.Drawing.Point(8, 58)
        Me.grpYearRange.Name = "grpYearRange"
        Me.grpYearRange.Size = New System.Drawing.Size(930, 78)
        Me.grpYearRange.TabIndex = 1
        Me.grpYearRange.TabStop = False
        Me.grpYearRange.Text = "Financial Year Range, Month Range, Week Range"
        '
        'lblStartingYear
        '
        Me.lblStartingYear.AutoSize = True
        Me.lblStartingYear.Location = New System.Drawing.Point(8, 22)
        Me.lblStartingYear.Name = "lblStartingYear"
        Me.lblStartingYear.Text = "Year starts in"
        '
        'cboStartingYear
        '
        Me.cboStartingYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartingYear.Items.AddRange(New Object() {"APR", "MAR"})
        Me.cboStartingYear.Location = New System.Drawing.Point(110, 18)
        Me.cboStartingYear.Name = "cboStartingYear"
        Me.cboStartingYear.Size = New System.Drawing.Size(90, 21)
        Me.cboStartingYear.TabIndex = 0
        '
        'lblMonthStartFrom
        '
        Me.lblMonthStartFrom.AutoSize = True
        Me.lblMonthStartFrom.Location = New System.Drawing.Point(220, 22)
        Me.lblMonthStartFrom.Name = "lblMonthStartFrom"
        Me.lblMonthStartFrom.Text = "Month starts on day"
        '
        'cboMonthStartFrom
        '
        Me.cboMonthStartFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonthStartFrom.Location = New System.Drawing.Point(340, 18)
        Me.cboMonthStartFrom.Name = "cboMonthStartFrom"
        Me.cboMonthStartFrom.Size = New System.Drawing.Size(90, 21)
        Me.cboMonthStartFrom.TabIndex = 1
        '
        'lblMonthEndAt
        '
        Me.lblMonthEndAt.AutoSize = True
        Me.lblMonthEndAt.Location = New System.Drawing.Point(450, 22)
        Me.lblMonthEndAt.Name = "lblMonthEndAt"
        Me.lblMonthEndAt.Text = "Month ends on"
        '
        'cboMonthEndAt
        '
        Me.cboMonthEndAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonthEndAt.Location = New System.Drawing.Point(550, 18)
        Me.cboMonthEndAt.Name = "cboMonthEndAt"
        Me.cboMonthEndAt.Size = New System.Drawing.Size(90, 21)
        Me.cboMonthEndAt.TabIndex = 2
        '
        'lblMonthOf
        '
        Me.lblMonthOf.AutoSize = True
        Me.lblMonthOf.Location = New System.Drawing.Point(660, 22)
        Me.lblMonthOf.Name = "lblMonthOf"
        Me.lblMonthOf.Text = "Period starts in"
        '
        'cboMonthOf
        '
        Me.cboMonthOf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonthOf.Items.AddRange(New Object() {"Current Month", "Previous Month"})
        Me.cboMonthOf.Location = New System.Drawing.Point(760, 18)
        Me.cboMonthOf.Name = "cboMonthOf"
        Me.cboMonthOf.Size = New System.Drawing.Size(120, 21)
        Me.cboMonthOf.TabIndex = 3
        '
        'lblWeekStartFrom
        '
        Me.lblWeekStartFrom.AutoSize = True
        Me.lblWeekStartFrom.Location = New System.Drawing.Point(8, 50)
        Me.lblWeekStartFrom.Name = "lblWeekStartFrom"
        Me.lblWeekStartFrom.Text = "Week starts on"
        '
        'cboWeekStartFrom
        '
        Me.cboWeekStartFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeekStartFrom.Items.AddRange(New Object() {"SUN", "MON", "TUE", "WED", "THU", "FRI", "SAT"})
        Me.cboWeekStartFrom.Location = New System.Drawing.Point(110, 46)
        Me.cboWeekStartFrom.Name = "cboWeekStartFrom"
        Me.cboWeekStartFrom.Size = New System.Drawing.Size(90, 21)
        Me.cboWeekStartFrom.TabIndex = 4
        '
        'lblWeekEndAt
        '
        Me.lblWeekEndAt.AutoSize = True
        Me.lblWeekEndAt.Location = New System.Drawing.Point(220, 50)
        Me.lblWeekEndAt.Name = "lblWeekEndAt"
        Me.lblWeekEndAt.Text = "Week ends on"
        '
        'cboWeekEndAt
        '
        Me.cboWeekEndAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeekEndAt.Items.AddRange(New Object() {"SUN", "MON", "TUE", "WED", "THU", "FRI", "SAT"})
        Me.cboWeekEndAt.Location = New System.Drawing.Point(340, 46)
        Me.cboWeekEndAt.Name = "cboWeekEndAt"
        Me.cboWeekEndAt.Size = New System.Drawing.Size(90, 21)
        Me.cboWeekEndAt.TabIndex = 5
        '
        'lblPredefinedHeads
        '
        Me.lblPredefinedHeads.AutoSize = True
        Me.lblPredefinedHeads.BackColor = System.Drawing.Color.Transparent
        Me.lblPredefinedHeads.Location = New System.Drawing.Point(8, 144)
        Me.lblPredefinedHeads.Name = "lblPredefinedHeads"
        Me.lblPredefinedHeads.Text = "Heads"
        '
        'lstPredefinedHeads
        '
        Me.lstPredefinedHeads.Location = New System.Drawing.Point(8, 162)
        Me.lstPredefinedHeads.Name = "lstPredefinedHeads"
        Me.lstPredefinedHeads.Size = New System.Drawing.Size(200, 316)
        Me.lstPredefinedHeads.TabIndex = 2
        '
        'btnAddEarning
        '
        Me.btnAddEarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddEarning.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAddEarning.Location = New System.Drawing.Point(8, 484)
        Me.btnAddEarning.Name = "btnAddEarning"
        Me.btnAddEarning.Size = New System.Drawing.Size(98, 23)
        Me.btnAddEarning.TabIndex = 3
        Me.btnAddEarning.Text = "&Earning >>"
        '
        'btnAddDeduction
        '
        Me.btnAddDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddDeduction.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAddDeduction.Location = New System.Drawing.Point(110, 484)
        Me.btnAddDeduction.Name = "btnAddDeduction"
        Me.btnAddDeduction.Size = New System.Drawing.Size(98, 23)
        Me.btnAddDeduction.TabIndex = 4
        Me.btnAddDeduction.Text = "&Deduction >>"
        '
        'sprEarnings
        '
        Me.sprEarnings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEarnings.Location = New System.Drawing.Point(216, 144)
        Me.sprEarnings.Name = "sprEarnings"
        Me.sprEarnings.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEarnings_Sheet1})
        Me.sprEarnings.Size = New System.Drawing.Size(722, 200)
        Me.sprEarnings.TabIndex = 5
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEarnings.TextTipAppearance = TipAppearance1
        '
        'sprEarnings_Sheet1
        '
        Me.sprEarnings_Sheet1.Reset()
        Me.sprEarnings_Sheet1.SheetName = "Earnings"
        Me.sprEarnings_Sheet1.ColumnCount = 7
        Me.sprEarnings_Sheet1.RowCount = 10
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Earning Head"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Paid (Monthly or months)"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PF"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ESIC"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PT"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Leave Encashment"
        Me.sprEarnings_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Not in Tax"
        Me.sprEarnings_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEarnings_Sheet1.Columns.Get(0).Width = 230.0!
        Me.sprEarnings_Sheet1.Columns.Get(1).Width = 150.0!
        Me.sprEarnings_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.sprEarnings_Sheet1.Columns.Get(3).CellType = CheckBoxCellType1
        Me.sprEarnings_Sheet1.Columns.Get(4).CellType = CheckBoxCellType1
        Me.sprEarnings_Sheet1.Columns.Get(5).CellType = CheckBoxCellType1
        Me.sprEarnings_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprEarnings_Sheet1.Columns.Get(6).CellType = CheckBoxCellType1
        Me.sprEarnings_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEarnings_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprDeductions
        '
        Me.sprDeductions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDeductions.Location = New System.Drawing.Point(216, 350)
        Me.sprDeductions.Name = "sprDeductions"
        Me.sprDeductions.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeductions_Sheet1})
        Me.sprDeductions.Size = New System.Drawing.Size(722, 156)
        Me.sprDeductions.TabIndex = 6
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeductions.TextTipAppearance = TipAppearance2
        '
        'sprDeductions_Sheet1
        '
        Me.sprDeductions_Sheet1.Reset()
        Me.sprDeductions_Sheet1.SheetName = "Deductions"
        Me.sprDeductions_Sheet1.ColumnCount = 2
        Me.sprDeductions_Sheet1.RowCount = 10
        Me.sprDeductions_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Deduction Head"
        Me.sprDeductions_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deducted (Monthly or months)"
        Me.sprDeductions_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDeductions_Sheet1.Columns.Get(0).Width = 230.0!
        Me.sprDeductions_Sheet1.Columns.Get(1).Width = 170.0!
        Me.sprDeductions_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDeductions_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(790, 516)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 25)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(866, 516)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 25)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'frmDeductorSalaryStructure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(950, 560)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmDeductorSalaryStructure"
        Me.Text = "Salary Structure"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpYearRange.ResumeLayout(False)
        Me.grpYearRange.PerformLayout()
        CType(Me.sprEarnings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEarnings_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents grpYearRange As System.Windows.Forms.GroupBox
    Friend WithEvents lblStartingYear As System.Windows.Forms.Label
    Friend WithEvents cboStartingYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonthStartFrom As System.Windows.Forms.Label
    Friend WithEvents cboMonthStartFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonthEndAt As System.Windows.Forms.Label
    Friend WithEvents cboMonthEndAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonthOf As System.Windows.Forms.Label
    Friend WithEvents cboMonthOf As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeekStartFrom As System.Windows.Forms.Label
    Friend WithEvents cboWeekStartFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeekEndAt As System.Windows.Forms.Label
    Friend WithEvents cboWeekEndAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblPredefinedHeads As System.Windows.Forms.Label
    Friend WithEvents lstPredefinedHeads As System.Windows.Forms.ListBox
    Friend WithEvents btnAddEarning As System.Windows.Forms.Button
    Friend WithEvents btnAddDeduction As System.Windows.Forms.Button
    Friend WithEvents sprEarnings As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEarnings_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprDeductions As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeductions_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
