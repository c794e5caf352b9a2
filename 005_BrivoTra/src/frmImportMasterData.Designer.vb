<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMasterData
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportMasterData))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAttendanceType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDBPath = New System.Windows.Forms.TextBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sprEmployeeInfo = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployeeInfo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.butImportSelectedRecord = New System.Windows.Forms.Button()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        CType(Me.sprEmployeeInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployeeInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Attendance System"
        '
        'cboAttendanceType
        '
        Me.cboAttendanceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAttendanceType.FormattingEnabled = True
        Me.cboAttendanceType.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboAttendanceType.Location = New System.Drawing.Point(132, 13)
        Me.cboAttendanceType.Name = "cboAttendanceType"
        Me.cboAttendanceType.Size = New System.Drawing.Size(306, 23)
        Me.cboAttendanceType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Database Path"
        '
        'txtDBPath
        '
        Me.txtDBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDBPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBPath.Location = New System.Drawing.Point(132, 41)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(306, 21)
        Me.txtDBPath.TabIndex = 2
        '
        'btnImport
        '
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnImport.Location = New System.Drawing.Point(498, 41)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(117, 26)
        Me.btnImport.TabIndex = 6
        Me.btnImport.Text = "&Import Master Data"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(7, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(890, 107)
        Me.Label5.TabIndex = 10
        '
        'lnkBrowse
        '
        Me.lnkBrowse.AutoSize = True
        Me.lnkBrowse.BackColor = System.Drawing.Color.Transparent
        Me.lnkBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBrowse.Location = New System.Drawing.Point(444, 43)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(48, 13)
        Me.lnkBrowse.TabIndex = 3
        Me.lnkBrowse.TabStop = True
        Me.lnkBrowse.Text = "Browse"
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(781, 41)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 26)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(876, 19)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Note : Select the Attendance System. This will Import all of the Employee Master " & _
            "Details Information from your Attendance System."
        '
        'sprEmployeeInfo
        '
        Me.sprEmployeeInfo.About = "3.0.2004.2005"
        Me.sprEmployeeInfo.AccessibleDescription = "sprEmployeeInfo, Sheet1, Row 0, Column 0, "
        Me.sprEmployeeInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeInfo.Location = New System.Drawing.Point(7, 116)
        Me.sprEmployeeInfo.Name = "sprEmployeeInfo"
        Me.sprEmployeeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployeeInfo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeInfo_Sheet1})
        Me.sprEmployeeInfo.Size = New System.Drawing.Size(881, 492)
        Me.sprEmployeeInfo.TabIndex = 50
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeInfo.TextTipAppearance = TipAppearance1
        '
        'sprEmployeeInfo_Sheet1
        '
        Me.sprEmployeeInfo_Sheet1.Reset()
        Me.sprEmployeeInfo_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEmployeeInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployeeInfo_Sheet1.ColumnCount = 19
        Me.sprEmployeeInfo_Sheet1.RowCount = 28
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Code"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "First Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Middle Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Last Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Display Name"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Address 1"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Address 2"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Address 3"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "City"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "State"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Pin Code"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Sex"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Designation"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "DOB"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Joining Date"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Leaving Date"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Phone No"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Password"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployeeInfo_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(0).Width = 46.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).Label = "Employee Code"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(1).Width = 91.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).Label = "First Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(2).Width = 123.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).Label = "Middle Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(3).Width = 126.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).Label = "Last Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(4).Width = 96.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).Label = "Display Name"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(5).Width = 94.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).Label = "Address 1"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(6).Width = 124.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprEmployeeInfo_Sheet1.Columns.Get(7).Label = "Address 2"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(7).Width = 104.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprEmployeeInfo_Sheet1.Columns.Get(8).Label = "Address 3"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(8).Width = 136.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprEmployeeInfo_Sheet1.Columns.Get(9).Label = "City"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprEmployeeInfo_Sheet1.Columns.Get(10).Label = "State"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprEmployeeInfo_Sheet1.Columns.Get(11).Label = "Pin Code"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(11).Width = 99.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprEmployeeInfo_Sheet1.Columns.Get(12).Label = "Sex"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(12).Width = 72.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).Label = "Designation"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(13).Width = 140.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2009, 3, 14, 15, 58, 13, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2009, 3, 14, 15, 58, 13, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(14).CellType = DateTimeCellType1
        Me.sprEmployeeInfo_Sheet1.Columns.Get(14).Label = "DOB"
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2009, 3, 14, 15, 57, 53, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2009, 3, 14, 15, 57, 53, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).CellType = DateTimeCellType2
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).Label = "Joining Date"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(15).Width = 91.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2009, 3, 14, 15, 57, 53, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2009, 3, 14, 15, 57, 53, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(16).CellType = DateTimeCellType3
        Me.sprEmployeeInfo_Sheet1.Columns.Get(16).Label = "Leaving Date"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(16).Width = 76.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(17).CellType = TextCellType14
        Me.sprEmployeeInfo_Sheet1.Columns.Get(17).Label = "Phone No"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(17).Width = 104.0!
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).CellType = TextCellType15
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).Label = "Password"
        Me.sprEmployeeInfo_Sheet1.Columns.Get(18).Width = 65.0!
        Me.sprEmployeeInfo_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeInfo_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEmployeeInfo_Sheet1.PrintInfo.Footer = ""
        Me.sprEmployeeInfo_Sheet1.PrintInfo.Header = ""
        Me.sprEmployeeInfo_Sheet1.PrintInfo.JobName = ""
        Me.sprEmployeeInfo_Sheet1.PrintInfo.Printer = ""
        Me.sprEmployeeInfo_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployeeInfo_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeInfo_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployeeInfo_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmployeeInfo_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployeeInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'butImportSelectedRecord
        '
        Me.butImportSelectedRecord.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butImportSelectedRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butImportSelectedRecord.ForeColor = System.Drawing.Color.BlueViolet
        Me.butImportSelectedRecord.Location = New System.Drawing.Point(621, 41)
        Me.butImportSelectedRecord.Name = "butImportSelectedRecord"
        Me.butImportSelectedRecord.Size = New System.Drawing.Size(154, 26)
        Me.butImportSelectedRecord.TabIndex = 51
        Me.butImportSelectedRecord.Text = "&Import Selected Record"
        Me.butImportSelectedRecord.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.BackColor = System.Drawing.Color.White
        Me.chkSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSelectAll.Location = New System.Drawing.Point(56, 92)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(67, 17)
        Me.chkSelectAll.TabIndex = 52
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = False
        '
        'frmImportMasterData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(900, 566)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.butImportSelectedRecord)
        Me.Controls.Add(Me.sprEmployeeInfo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lnkBrowse)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.txtDBPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboAttendanceType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Name = "frmImportMasterData"
        Me.Text = "Import Attendance Sheet"
        CType(Me.sprEmployeeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployeeInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAttendanceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDBPath As System.Windows.Forms.TextBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sprEmployeeInfo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeInfo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents butImportSelectedRecord As System.Windows.Forms.Button
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
End Class
