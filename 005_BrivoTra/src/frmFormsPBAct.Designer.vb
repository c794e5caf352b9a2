<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormsPBAct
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFiilFromSave = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFY = New System.Windows.Forms.ComboBox
        Me.SprFormA = New FarPoint.Win.Spread.FpSpread()
        Me.SprFormA_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprFormB = New FarPoint.Win.Spread.FpSpread()
        Me.SprFormB_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprFormC = New FarPoint.Win.Spread.FpSpread()
        Me.SprFormC_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprFormD = New FarPoint.Win.Spread.FpSpread()
        Me.SprFormD_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.SprFormA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormA_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormB_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormC_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprFormD_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabForms = New System.Windows.Forms.TabControl
        Me.tabFormA = New System.Windows.Forms.TabPage
        Me.tabFormB = New System.Windows.Forms.TabPage
        Me.tabFormC = New System.Windows.Forms.TabPage
        Me.tabFormD = New System.Windows.Forms.TabPage
        Me.tabForms.SuspendLayout()
        Me.tabFormA.SuspendLayout()
        Me.tabFormB.SuspendLayout()
        Me.tabFormC.SuspendLayout()
        Me.tabFormD.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFiilFromSave)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 71)
        Me.Panel1.TabIndex = 16
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(434, 52)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(139, 13)
        Me.lblFiilFromSave.TabIndex = 42
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(367, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "[Forms A, B, C and D]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(442, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "PAYMENT OF BONUS ACT"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(753, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 200
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(810, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 201
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(867, 42)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 202
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(924, 42)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 203
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.tabForms)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 440)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 18)
        Me.Label4.Text = "F.Y."
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.Location = New System.Drawing.Point(225, 15)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(250, 21)
        Me.cboFY.TabIndex = 1
        '
        'tabForms
        '
        Me.tabForms.Controls.Add(Me.tabFormA)
        Me.tabForms.Controls.Add(Me.tabFormB)
        Me.tabForms.Controls.Add(Me.tabFormC)
        Me.tabForms.Controls.Add(Me.tabFormD)
        Me.tabForms.Location = New System.Drawing.Point(15, 50)
        Me.tabForms.Name = "tabForms"
        Me.tabForms.SelectedIndex = 0
        Me.tabForms.Size = New System.Drawing.Size(960, 370)
        Me.tabForms.TabIndex = 100
        '
        'tabFormA
        '
        Me.tabFormA.Controls.Add(Me.SprFormA)
        Me.tabFormA.Location = New System.Drawing.Point(4, 22)
        Me.tabFormA.Name = "tabFormA"
        Me.tabFormA.Size = New System.Drawing.Size(952, 344)
        Me.tabFormA.TabIndex = 0
        Me.tabFormA.Text = "Form A - Allocable surplus"
        Me.tabFormA.UseVisualStyleBackColor = True
        '
        'tabFormB
        '
        Me.tabFormB.Controls.Add(Me.SprFormB)
        Me.tabFormB.Location = New System.Drawing.Point(4, 22)
        Me.tabFormB.Name = "tabFormB"
        Me.tabFormB.Size = New System.Drawing.Size(952, 344)
        Me.tabFormB.TabIndex = 1
        Me.tabFormB.Text = "Form B - Set-on and set-off"
        Me.tabFormB.UseVisualStyleBackColor = True
        '
        'tabFormC
        '
        Me.tabFormC.Controls.Add(Me.SprFormC)
        Me.tabFormC.Location = New System.Drawing.Point(4, 22)
        Me.tabFormC.Name = "tabFormC"
        Me.tabFormC.Size = New System.Drawing.Size(952, 344)
        Me.tabFormC.TabIndex = 2
        Me.tabFormC.Text = "Form C - Bonus paid to employees"
        Me.tabFormC.UseVisualStyleBackColor = True
        '
        'tabFormD
        '
        Me.tabFormD.Controls.Add(Me.SprFormD)
        Me.tabFormD.Location = New System.Drawing.Point(4, 22)
        Me.tabFormD.Name = "tabFormD"
        Me.tabFormD.Size = New System.Drawing.Size(952, 344)
        Me.tabFormD.TabIndex = 3
        Me.tabFormD.Text = "Form D - Annual return"
        Me.tabFormD.UseVisualStyleBackColor = True
        '
        'SprFormA
        '
        Me.SprFormA.About = "3.0.2004.2005"
        Me.SprFormA.AccessibleDescription = "SprFormA, Sheet1, Row 0, Column 0, "
        Me.SprFormA.BackColor = System.Drawing.Color.Transparent
        Me.SprFormA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprFormA.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprFormA.Location = New System.Drawing.Point(3, 3)
        Me.SprFormA.Name = "SprFormA"
        Me.SprFormA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprFormA_Sheet1})
        Me.SprFormA.Size = New System.Drawing.Size(940, 330)
        Me.SprFormA.TabIndex = 150
        '
        'SprFormA_Sheet1
        '
        Me.SprFormA_Sheet1.Reset()
        Me.SprFormA_Sheet1.SheetName = "Sheet1"
        Me.SprFormA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprFormA_Sheet1.ColumnCount = 2
        Me.SprFormA_Sheet1.RowCount = 9
        Me.SprFormA_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Particulars"
        Me.SprFormA_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount Rs."
        Me.SprFormA_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprFormA_Sheet1.Columns.Get(0).Locked = True
        Me.SprFormA_Sheet1.Columns.Get(0).Width = 500.0!
        Me.SprFormA_Sheet1.Columns.Get(1).Width = 200.0!
        '
        'SprFormB
        '
        Me.SprFormB.About = "3.0.2004.2005"
        Me.SprFormB.AccessibleDescription = "SprFormB, Sheet1, Row 0, Column 0, "
        Me.SprFormB.BackColor = System.Drawing.Color.Transparent
        Me.SprFormB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprFormB.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprFormB.Location = New System.Drawing.Point(3, 3)
        Me.SprFormB.Name = "SprFormB"
        Me.SprFormB.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprFormB_Sheet1})
        Me.SprFormB.Size = New System.Drawing.Size(940, 330)
        Me.SprFormB.TabIndex = 150
        '
        'SprFormB_Sheet1
        '
        Me.SprFormB_Sheet1.Reset()
        Me.SprFormB_Sheet1.SheetName = "Sheet1"
        Me.SprFormB_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprFormB_Sheet1.ColumnCount = 5
        Me.SprFormB_Sheet1.RowCount = 10
        Me.SprFormB_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Accounting year"
        Me.SprFormB_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Allocable surplus Rs."
        Me.SprFormB_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount payable as bonus Rs."
        Me.SprFormB_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Set-on (+) / set-off (-) Rs."
        Me.SprFormB_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total set-on / set-off carried forward Rs."
        Me.SprFormB_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprFormB_Sheet1.Columns.Get(0).Width = 120.0!
        Me.SprFormB_Sheet1.Columns.Get(1).Width = 170.0!
        Me.SprFormB_Sheet1.Columns.Get(2).Width = 170.0!
        Me.SprFormB_Sheet1.Columns.Get(3).Width = 170.0!
        Me.SprFormB_Sheet1.Columns.Get(4).Width = 190.0!
        '
        'SprFormC
        '
        Me.SprFormC.About = "3.0.2004.2005"
        Me.SprFormC.AccessibleDescription = "SprFormC, Sheet1, Row 0, Column 0, "
        Me.SprFormC.BackColor = System.Drawing.Color.Transparent
        Me.SprFormC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprFormC.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprFormC.Location = New System.Drawing.Point(3, 3)
        Me.SprFormC.Name = "SprFormC"
        Me.SprFormC.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprFormC_Sheet1})
        Me.SprFormC.Size = New System.Drawing.Size(940, 330)
        Me.SprFormC.TabIndex = 150
        '
        'SprFormC_Sheet1
        '
        Me.SprFormC_Sheet1.Reset()
        Me.SprFormC_Sheet1.SheetName = "Sheet1"
        Me.SprFormC_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprFormC_Sheet1.ColumnCount = 16
        Me.SprFormC_Sheet1.RowCount = 10
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name of the employee"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Father's name"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Completed 15 years of age"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Designation"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "No. of days worked"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Total salary Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Bonus payable Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Puja / customary bonus Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Interim bonus Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Income-tax deducted Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Deduction for loss Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Total deductions Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Net amount payable Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Amount actually paid Rs."
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Date of payment"
        Me.SprFormC_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Working days"
        Me.SprFormC_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprFormC_Sheet1.Columns.Get(0).Width = 150.0!
        Me.SprFormC_Sheet1.Columns.Get(1).Width = 120.0!
        Me.SprFormC_Sheet1.Columns.Get(2).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.SprFormC_Sheet1.Columns.Get(2).Width = 60.0!
        Me.SprFormC_Sheet1.Columns.Get(3).Width = 90.0!
        Me.SprFormC_Sheet1.Columns.Get(4).Width = 60.0!
        Me.SprFormC_Sheet1.Columns.Get(5).Width = 80.0!
        Me.SprFormC_Sheet1.Columns.Get(6).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(7).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(8).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(9).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(10).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(11).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(12).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(13).Width = 70.0!
        Me.SprFormC_Sheet1.Columns.Get(14).Width = 80.0!
        Me.SprFormC_Sheet1.Columns.Get(15).Width = 60.0!
        '
        'SprFormD
        '
        Me.SprFormD.About = "3.0.2004.2005"
        Me.SprFormD.AccessibleDescription = "SprFormD, Sheet1, Row 0, Column 0, "
        Me.SprFormD.BackColor = System.Drawing.Color.Transparent
        Me.SprFormD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprFormD.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprFormD.Location = New System.Drawing.Point(3, 3)
        Me.SprFormD.Name = "SprFormD"
        Me.SprFormD.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprFormD_Sheet1})
        Me.SprFormD.Size = New System.Drawing.Size(940, 330)
        Me.SprFormD.TabIndex = 150
        '
        'SprFormD_Sheet1
        '
        Me.SprFormD_Sheet1.Reset()
        Me.SprFormD_Sheet1.SheetName = "Sheet1"
        Me.SprFormD_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprFormD_Sheet1.ColumnCount = 2
        Me.SprFormD_Sheet1.RowCount = 10
        Me.SprFormD_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Particulars"
        Me.SprFormD_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Details"
        Me.SprFormD_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprFormD_Sheet1.Columns.Get(0).Locked = True
        Me.SprFormD_Sheet1.Columns.Get(0).Width = 500.0!
        Me.SprFormD_Sheet1.Columns.Get(1).Width = 300.0!
        '
        'frmFormsPBAct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 511)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmFormsPBAct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment of Bonus Act Forms"
        CType(Me.SprFormA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormA_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormB_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormC_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprFormD_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFormA.ResumeLayout(False)
        Me.tabFormB.ResumeLayout(False)
        Me.tabFormC.ResumeLayout(False)
        Me.tabFormD.ResumeLayout(False)
        Me.tabForms.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents SprFormA As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprFormA_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprFormB As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprFormB_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprFormC As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprFormC_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprFormD As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprFormD_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tabForms As System.Windows.Forms.TabControl
    Friend WithEvents tabFormA As System.Windows.Forms.TabPage
    Friend WithEvents tabFormB As System.Windows.Forms.TabPage
    Friend WithEvents tabFormC As System.Windows.Forms.TabPage
    Friend WithEvents tabFormD As System.Windows.Forms.TabPage
End Class
