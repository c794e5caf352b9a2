<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm6_ESIC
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
        Me.SprPaidOn = New FarPoint.Win.Spread.FpSpread()
        Me.SprPaidOn_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprRegister = New FarPoint.Win.Spread.FpSpread()
        Me.SprRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.SprPaidOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprPaidOn_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.lblPaidOn = New System.Windows.Forms.Label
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
        Me.Label1.Text = "[Register of Employees - ESIC]"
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
        Me.Label2.Text = "FORM NO. 6"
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
        Me.Panel2.Controls.Add(Me.lblPaidOn)
        Me.Panel2.Controls.Add(Me.SprPaidOn)
        Me.Panel2.Controls.Add(Me.SprRegister)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 520)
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
        'lblPaidOn
        '
        Me.lblPaidOn.BackColor = System.Drawing.Color.Transparent
        Me.lblPaidOn.Location = New System.Drawing.Point(500, 20)
        Me.lblPaidOn.Name = "lblPaidOn"
        Me.lblPaidOn.Size = New System.Drawing.Size(470, 18)
        Me.lblPaidOn.Text = "Day of the month on which the wages of each wage period were paid"
        '
        'SprPaidOn
        '
        Me.SprPaidOn.About = "3.0.2004.2005"
        Me.SprPaidOn.AccessibleDescription = "SprPaidOn, Sheet1, Row 0, Column 0, "
        Me.SprPaidOn.BackColor = System.Drawing.Color.Transparent
        Me.SprPaidOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprPaidOn.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprPaidOn.Location = New System.Drawing.Point(15, 50)
        Me.SprPaidOn.Name = "SprPaidOn"
        Me.SprPaidOn.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprPaidOn_Sheet1})
        Me.SprPaidOn.Size = New System.Drawing.Size(960, 60)
        Me.SprPaidOn.TabIndex = 150
        '
        'SprPaidOn_Sheet1
        '
        Me.SprPaidOn_Sheet1.Reset()
        Me.SprPaidOn_Sheet1.SheetName = "Sheet1"
        Me.SprPaidOn_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprPaidOn_Sheet1.ColumnCount = 12
        Me.SprPaidOn_Sheet1.RowCount = 1
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = ""
        Me.SprPaidOn_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprPaidOn_Sheet1.Columns.Get(0).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(1).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(2).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(3).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(4).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(5).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(6).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(7).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(8).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(9).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(10).Width = 70.0!
        Me.SprPaidOn_Sheet1.Columns.Get(11).Width = 70.0!
        '
        'SprRegister
        '
        Me.SprRegister.About = "3.0.2004.2005"
        Me.SprRegister.AccessibleDescription = "SprRegister, Sheet1, Row 0, Column 0, "
        Me.SprRegister.BackColor = System.Drawing.Color.Transparent
        Me.SprRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprRegister.Location = New System.Drawing.Point(15, 120)
        Me.SprRegister.Name = "SprRegister"
        Me.SprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprRegister_Sheet1})
        Me.SprRegister.Size = New System.Drawing.Size(960, 380)
        Me.SprRegister.TabIndex = 150
        '
        'SprRegister_Sheet1
        '
        Me.SprRegister_Sheet1.Reset()
        Me.SprRegister_Sheet1.SheetName = "Sheet1"
        Me.SprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprRegister_Sheet1.ColumnCount = 46
        Me.SprRegister_Sheet1.RowCount = 10
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Insurance No."
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of employee"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's / husband's name"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Department"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of appointment"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date of leaving"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Total days"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 43).Value = "Total wages"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 44).Value = "Total contribution"
        Me.SprRegister_Sheet1.ColumnHeader.Cells.Get(0, 45).Value = "Daily average wages"
        Me.SprRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprRegister_Sheet1.Columns.Get(0).Width = 100.0!
        Me.SprRegister_Sheet1.Columns.Get(1).Width = 160.0!
        Me.SprRegister_Sheet1.Columns.Get(2).Width = 140.0!
        Me.SprRegister_Sheet1.Columns.Get(3).Width = 90.0!
        Me.SprRegister_Sheet1.Columns.Get(4).Width = 80.0!
        Me.SprRegister_Sheet1.Columns.Get(5).Width = 80.0!
        Me.SprRegister_Sheet1.Columns.Get(6).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(7).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(8).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(9).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(10).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(11).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(12).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(13).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(14).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(15).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(16).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(17).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(18).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(19).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(20).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(21).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(22).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(23).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(24).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(25).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(26).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(27).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(28).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(29).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(30).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(31).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(32).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(33).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(34).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(35).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(36).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(37).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(38).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(39).Width = 45.0!
        Me.SprRegister_Sheet1.Columns.Get(40).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(41).Width = 70.0!
        Me.SprRegister_Sheet1.Columns.Get(42).Width = 60.0!
        Me.SprRegister_Sheet1.Columns.Get(43).Width = 80.0!
        Me.SprRegister_Sheet1.Columns.Get(44).Width = 80.0!
        Me.SprRegister_Sheet1.Columns.Get(45).Width = 80.0!
        '
        'frmForm6_ESIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 591)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmForm6_ESIC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ESIC Form No. 6"
        CType(Me.SprPaidOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprPaidOn_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents SprPaidOn As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprPaidOn_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblPaidOn As System.Windows.Forms.Label
End Class
