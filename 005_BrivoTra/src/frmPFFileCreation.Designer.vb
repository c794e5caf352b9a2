<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPFFileCreation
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
        Me.btnCreateFile = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFY = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.sprMembers = New FarPoint.Win.Spread.FpSpread()
        Me.sprMembers_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.sprMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMembers_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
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
        Me.Panel1.Controls.Add(Me.btnCreateFile)
        Me.Panel1.Controls.Add(Me.btnPrint)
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
        Me.Label1.Text = "[Bulk Registration File of New PF Members]"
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
        Me.Label2.Text = "PF BULK FILE CREATION"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCreateFile
        '
        Me.btnCreateFile.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCreateFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateFile.Location = New System.Drawing.Point(769, 42)
        Me.btnCreateFile.Name = "btnCreateFile"
        Me.btnCreateFile.Size = New System.Drawing.Size(96, 23)
        Me.btnCreateFile.TabIndex = 200
        Me.btnCreateFile.Text = "Create &File"
        Me.btnCreateFile.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(867, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 201
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(924, 42)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 202
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.cboMonth)
        Me.Panel2.Controls.Add(Me.sprMembers)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 450)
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
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(495, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 18)
        Me.Label5.Text = "Joined in month"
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
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.Location = New System.Drawing.Point(705, 15)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(250, 21)
        Me.cboMonth.TabIndex = 2
        '
        'sprMembers
        '
        Me.sprMembers.About = "3.0.2004.2005"
        Me.sprMembers.AccessibleDescription = "sprMembers, Sheet1, Row 0, Column 0, "
        Me.sprMembers.BackColor = System.Drawing.Color.Transparent
        Me.sprMembers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMembers.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprMembers.Location = New System.Drawing.Point(15, 50)
        Me.sprMembers.Name = "sprMembers"
        Me.sprMembers.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMembers_Sheet1})
        Me.sprMembers.Size = New System.Drawing.Size(960, 380)
        Me.sprMembers.TabIndex = 150
        '
        'sprMembers_Sheet1
        '
        Me.sprMembers_Sheet1.Reset()
        Me.sprMembers_Sheet1.SheetName = "Sheet1"
        Me.sprMembers_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMembers_Sheet1.ColumnCount = 30
        Me.sprMembers_Sheet1.RowCount = 0
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "UAN"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Previous member ID"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name of member"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of birth"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of joining"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Gender (M/F/T)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Father's / husband's name"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Relation (F/H)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Mobile No."
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "E-mail"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Nationality"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Wages as on joining"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Qualification"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Marital status"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "International worker (Y/N)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Country of origin"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Passport No."
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Passport valid from"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Passport valid till"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Physically handicapped (Y/N)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Locomotive (Y/N)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Hearing (Y/N)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Visual (Y/N)"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Bank account No."
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "IFSC"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Name as per bank"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "PAN"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Name as per PAN"
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Aadhaar No."
        Me.sprMembers_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Name as per Aadhaar"
        Me.sprMembers_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.sprMembers_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprMembers_Sheet1.Columns.Get(1).Width = 100.0!
        Me.sprMembers_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprMembers_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(5).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(6).Width = 160.0!
        Me.sprMembers_Sheet1.Columns.Get(7).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(8).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(9).Width = 140.0!
        Me.sprMembers_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(12).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(13).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(14).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(15).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(16).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(17).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(18).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(19).Width = 80.0!
        Me.sprMembers_Sheet1.Columns.Get(20).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(21).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(22).Width = 60.0!
        Me.sprMembers_Sheet1.Columns.Get(23).Width = 120.0!
        Me.sprMembers_Sheet1.Columns.Get(24).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(25).Width = 160.0!
        Me.sprMembers_Sheet1.Columns.Get(26).Width = 90.0!
        Me.sprMembers_Sheet1.Columns.Get(27).Width = 160.0!
        Me.sprMembers_Sheet1.Columns.Get(28).Width = 100.0!
        Me.sprMembers_Sheet1.Columns.Get(29).Width = 160.0!
        '
        'frmPFFileCreation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 521)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmPFFileCreation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PF Bulk File Creation"
        CType(Me.sprMembers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMembers_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents btnCreateFile As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents sprMembers As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMembers_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
