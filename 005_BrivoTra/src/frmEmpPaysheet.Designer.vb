<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpPaysheet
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
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblEmpCount = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.sprPaysheet = New FarPoint.Win.Spread.FpSpread
        Me.cntmenustrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprPaysheet_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1.SuspendLayout()
        CType(Me.sprPaysheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntmenustrip.SuspendLayout()
        CType(Me.sprPaysheet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblEmpCount)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboDepartment)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(932, 106)
        Me.Panel1.TabIndex = 1
        '
        'lblEmpCount
        '
        Me.lblEmpCount.AutoSize = True
        Me.lblEmpCount.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpCount.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpCount.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblEmpCount.Location = New System.Drawing.Point(410, 80)
        Me.lblEmpCount.Name = "lblEmpCount"
        Me.lblEmpCount.Size = New System.Drawing.Size(13, 15)
        Me.lblEmpCount.TabIndex = 193
        Me.lblEmpCount.Text = "0"
        Me.lblEmpCount.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(283, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 15)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "Total No. of Employee :"
        Me.Label4.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(830, 66)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 22)
        Me.btnClose.TabIndex = 191
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(99, 44)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(97, 21)
        Me.cboMonth.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(12, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Month"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(12, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Department"
        '
        'cboDepartment
        '
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(99, 73)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(155, 21)
        Me.cboDepartment.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(466, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PaySheet"
        '
        'sprPaysheet
        '
        Me.sprPaysheet.About = "3.0.2004.2005"
        Me.sprPaysheet.AccessibleDescription = "sprPaysheet, Sheet1, Row 0, Column 0, "
        Me.sprPaysheet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPaysheet.ContextMenuStrip = Me.cntmenustrip
        Me.sprPaysheet.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprPaysheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet.Location = New System.Drawing.Point(0, 106)
        Me.sprPaysheet.Name = "sprPaysheet"
        Me.sprPaysheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPaysheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaysheet_Sheet1})
        Me.sprPaysheet.Size = New System.Drawing.Size(932, 490)
        Me.sprPaysheet.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPaysheet.TextTipAppearance = TipAppearance1
        '
        'cntmenustrip
        '
        Me.cntmenustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ExportToExcelToolStripMenuItem})
        Me.cntmenustrip.Name = "cntmenustrip"
        Me.cntmenustrip.Size = New System.Drawing.Size(148, 48)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "&Export to Excel"
        '
        'sprPaysheet_Sheet1
        '
        Me.sprPaysheet_Sheet1.Reset()
        Me.sprPaysheet_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPaysheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaysheet_Sheet1.ColumnCount = 7
        Me.sprPaysheet_Sheet1.ColumnHeader.RowCount = 5
        Me.sprPaysheet_Sheet1.RowCount = 150
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Sr. No."
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Present"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Off. Day"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Paid H."
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 1).RowSpan = 3
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Emp. Code"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 2).ColumnSpan = 2
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Designation"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "P.F. No."
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "Join Date"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(3, 2).ColumnSpan = 2
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(3, 2).Value = "E.S.I. No."
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 0).Value = "Employee Id"
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 1).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 2).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 3).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 4).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 5).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.Cells.Get(4, 6).Value = " "
        Me.sprPaysheet_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPaysheet_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaysheet_Sheet1.Columns.Default.Width = 80.0!
        Me.sprPaysheet_Sheet1.Columns.Get(0).Label = "Employee Id"
        Me.sprPaysheet_Sheet1.Columns.Get(0).Visible = False
        Me.sprPaysheet_Sheet1.Columns.Get(0).Width = 85.0!
        Me.sprPaysheet_Sheet1.Columns.Get(1).Label = " "
        Me.sprPaysheet_Sheet1.Columns.Get(1).Width = 77.0!
        Me.sprPaysheet_Sheet1.Columns.Get(2).Label = " "
        Me.sprPaysheet_Sheet1.Columns.Get(2).Width = 138.0!
        Me.sprPaysheet_Sheet1.Columns.Get(3).Label = " "
        Me.sprPaysheet_Sheet1.Columns.Get(3).Width = 84.0!
        Me.sprPaysheet_Sheet1.Columns.Get(4).Label = " "
        Me.sprPaysheet_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprPaysheet_Sheet1.Columns.Get(5).Label = " "
        Me.sprPaysheet_Sheet1.Columns.Get(5).Width = 75.0!
        Me.sprPaysheet_Sheet1.FrozenColumnCount = 4
        Me.sprPaysheet_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPaysheet_Sheet1.PrintInfo.Footer = ""
        Me.sprPaysheet_Sheet1.PrintInfo.Header = ""
        Me.sprPaysheet_Sheet1.PrintInfo.JobName = ""
        Me.sprPaysheet_Sheet1.PrintInfo.Printer = ""
        Me.sprPaysheet_Sheet1.PrintInfo.RowEnd = 34
        Me.sprPaysheet_Sheet1.PrintInfo.RowStart = 0
        Me.sprPaysheet_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPaysheet_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprPaysheet_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPaysheet_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPaysheet_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPaysheet_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPaysheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprPaysheet.SetViewportLeftColumn(0, 0, 4)
        Me.sprPaysheet.SetActiveViewport(0, 0, -1)
        '
        'frmEmpPaysheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(932, 596)
        Me.Controls.Add(Me.sprPaysheet)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEmpPaysheet"
        Me.Text = "Employee PaySheet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprPaysheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntmenustrip.ResumeLayout(False)
        CType(Me.sprPaysheet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblEmpCount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprResult As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPaysheet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprPaysheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents cntmenustrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
