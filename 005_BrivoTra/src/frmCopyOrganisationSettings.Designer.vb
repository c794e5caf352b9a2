<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyOrganisationSettings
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyOrganisationSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sprSettingsList = New FarPoint.Win.Spread.FpSpread()
        Me.sprSettingsList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboOrganisationList = New System.Windows.Forms.ComboBox()
        CType(Me.sprSettingsList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSettingsList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Organisation"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(7, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(682, 377)
        Me.Label2.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(613, 361)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 27)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnOk.Location = New System.Drawing.Point(536, 361)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(71, 27)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(550, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Note : This will delete existing settings if any and  freshly save from Organisat" & _
    "ion you selected earlier." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Select Settings to copy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'sprSettingsList
        '
        Me.sprSettingsList.About = "3.0.2004.2005"
        Me.sprSettingsList.AccessibleDescription = "sprSettingsList, Sheet1, Row 0, Column 0, Department Details"
        Me.sprSettingsList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprSettingsList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSettingsList.EditModeReplace = True
        Me.sprSettingsList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSettingsList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprSettingsList.Location = New System.Drawing.Point(153, 61)
        Me.sprSettingsList.Name = "sprSettingsList"
        Me.sprSettingsList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSettingsList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSettingsList_Sheet1})
        Me.sprSettingsList.Size = New System.Drawing.Size(531, 263)
        Me.sprSettingsList.TabIndex = 12
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSettingsList.TextTipAppearance = TipAppearance1
        Me.sprSettingsList.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprSettingsList_Sheet1.Reset()
        Me.sprSettingsList_Sheet1.SheetName = "Sheet1"
        Me.sprSettingsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSettingsList_Sheet1.ColumnCount = 3
        Me.sprSettingsList_Sheet1.RowCount = 12
        Me.sprSettingsList_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(0, 0).Value = "Department Details"
        Me.sprSettingsList_Sheet1.Cells.Get(0, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(1, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(1, 0).Value = "Designation Details"
        Me.sprSettingsList_Sheet1.Cells.Get(1, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(2, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(2, 0).Value = "Level / Class / Category Details"
        Me.sprSettingsList_Sheet1.Cells.Get(2, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(3, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(3, 0).Value = "Recruitement Agencies List"
        Me.sprSettingsList_Sheet1.Cells.Get(3, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(4, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(4, 0).Value = "Contractor's Details"
        Me.sprSettingsList_Sheet1.Cells.Get(4, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(5, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(5, 0).Value = "Name Prefix List"
        Me.sprSettingsList_Sheet1.Cells.Get(5, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(6, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(6, 0).Locked = False
        Me.sprSettingsList_Sheet1.Cells.Get(6, 0).Value = "Employee / Employement Type List"
        Me.sprSettingsList_Sheet1.Cells.Get(6, 1).Locked = False
        Me.sprSettingsList_Sheet1.Cells.Get(6, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(7, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(7, 0).Value = "Advance Filter Status"
        Me.sprSettingsList_Sheet1.Cells.Get(7, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(8, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(8, 0).Value = "Organisation Logo"
        Me.sprSettingsList_Sheet1.Cells.Get(8, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(9, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(9, 0).Locked = False
        Me.sprSettingsList_Sheet1.Cells.Get(9, 0).Value = "CIty Pin List"
        Me.sprSettingsList_Sheet1.Cells.Get(9, 1).Locked = False
        Me.sprSettingsList_Sheet1.Cells.Get(9, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(10, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(10, 0).Value = "Bank BSR-MICR List"
        Me.sprSettingsList_Sheet1.Cells.Get(10, 2).Value = True
        Me.sprSettingsList_Sheet1.Cells.Get(11, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.Cells.Get(11, 0).Value = "Options"
        Me.sprSettingsList_Sheet1.Cells.Get(11, 2).Value = True
        Me.sprSettingsList_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprSettingsList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select settings to Copy"
        Me.sprSettingsList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Copy or not"
        Me.sprSettingsList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSettingsList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSettingsList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSettingsList_Sheet1.Columns.Get(0).Label = "Select settings to Copy"
        Me.sprSettingsList_Sheet1.Columns.Get(0).Locked = True
        Me.sprSettingsList_Sheet1.Columns.Get(0).Width = 21.0!
        Me.sprSettingsList_Sheet1.Columns.Get(1).Width = 386.0!
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprSettingsList_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.sprSettingsList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSettingsList_Sheet1.Columns.Get(2).Label = "Copy or not"
        Me.sprSettingsList_Sheet1.Columns.Get(2).Width = 99.0!
        CType(Me.sprSettingsList_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprSettingsList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSettingsList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSettingsList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSettingsList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprSettingsList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cboOrganisationList
        '
        Me.cboOrganisationList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrganisationList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrganisationList.FormattingEnabled = True
        Me.cboOrganisationList.Location = New System.Drawing.Point(153, 36)
        Me.cboOrganisationList.Name = "cboOrganisationList"
        Me.cboOrganisationList.Size = New System.Drawing.Size(531, 23)
        Me.cboOrganisationList.TabIndex = 13
        '
        'frmCopyOrganisationSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 412)
        Me.Controls.Add(Me.cboOrganisationList)
        Me.Controls.Add(Me.sprSettingsList)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCopyOrganisationSettings"
        Me.Text = "Copy Organisation Settings "
        CType(Me.sprSettingsList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSettingsList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sprDefinedEmployeeLevels As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSettingsList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSettingsList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents cboOrganisationList As System.Windows.Forms.ComboBox
End Class
