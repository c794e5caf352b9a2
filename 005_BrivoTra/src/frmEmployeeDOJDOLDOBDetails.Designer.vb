<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeDOJDOLDOBDetails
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
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeDOJDOLDOBDetails))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkDOL = New System.Windows.Forms.CheckBox()
        Me.chkDOJ = New System.Windows.Forms.CheckBox()
        Me.chkDOB = New System.Windows.Forms.CheckBox()
        Me.lbldeductorname = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.sprEmployeeList = New FarPoint.Win.Spread.FpSpread()
        Me.cnxtMenustrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporttoExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEmployeeList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprEmployeeList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtMenustrip.SuspendLayout()
        CType(Me.sprEmployeeList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkDOL)
        Me.Panel1.Controls.Add(Me.chkDOJ)
        Me.Panel1.Controls.Add(Me.chkDOB)
        Me.Panel1.Controls.Add(Me.lbldeductorname)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.mskDateTo)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.mskDateFrom)
        Me.Panel1.Controls.Add(Me.lblFrom)
        Me.Panel1.Controls.Add(Me.cboWorkingAT)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.cboDepartment)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cboClass)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(951, 113)
        Me.Panel1.TabIndex = 1
        '
        'chkDOL
        '
        Me.chkDOL.AutoSize = True
        Me.chkDOL.BackColor = System.Drawing.Color.Transparent
        Me.chkDOL.Location = New System.Drawing.Point(609, 85)
        Me.chkDOL.Name = "chkDOL"
        Me.chkDOL.Size = New System.Drawing.Size(102, 17)
        Me.chkDOL.TabIndex = 194
        Me.chkDOL.Text = "Date of Leaving"
        Me.chkDOL.UseVisualStyleBackColor = False
        '
        'chkDOJ
        '
        Me.chkDOJ.AutoSize = True
        Me.chkDOJ.BackColor = System.Drawing.Color.Transparent
        Me.chkDOJ.Location = New System.Drawing.Point(510, 85)
        Me.chkDOJ.Name = "chkDOJ"
        Me.chkDOJ.Size = New System.Drawing.Size(97, 17)
        Me.chkDOJ.TabIndex = 193
        Me.chkDOJ.Text = "Date of Joining"
        Me.chkDOJ.UseVisualStyleBackColor = False
        '
        'chkDOB
        '
        Me.chkDOB.AutoSize = True
        Me.chkDOB.BackColor = System.Drawing.Color.Transparent
        Me.chkDOB.Location = New System.Drawing.Point(422, 85)
        Me.chkDOB.Name = "chkDOB"
        Me.chkDOB.Size = New System.Drawing.Size(87, 17)
        Me.chkDOB.TabIndex = 192
        Me.chkDOB.Text = "Date Of Birth"
        Me.chkDOB.UseVisualStyleBackColor = False
        '
        'lbldeductorname
        '
        Me.lbldeductorname.BackColor = System.Drawing.Color.Transparent
        Me.lbldeductorname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeductorname.ForeColor = System.Drawing.Color.BlueViolet
        Me.lbldeductorname.Location = New System.Drawing.Point(195, 1)
        Me.lbldeductorname.Name = "lbldeductorname"
        Me.lbldeductorname.Size = New System.Drawing.Size(576, 22)
        Me.lbldeductorname.TabIndex = 191
        Me.lbldeductorname.Text = "Employee Monthly list of Date of Birth, Date of Joining, Date of Leaving."
        Me.lbldeductorname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(724, 58)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 22)
        Me.btnClose.TabIndex = 190
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(595, 35)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(85, 20)
        Me.mskDateTo.TabIndex = 181
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(564, 38)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(21, 15)
        Me.lblTo.TabIndex = 189
        Me.lblTo.Text = "To"
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(465, 35)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(85, 20)
        Me.mskDateFrom.TabIndex = 180
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(418, 38)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 15)
        Me.lblFrom.TabIndex = 188
        Me.lblFrom.Text = "From"
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(300, 35)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(99, 21)
        Me.cboWorkingAT.TabIndex = 177
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(196, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 13)
        Me.Label23.TabIndex = 187
        Me.Label23.Text = "Working At"
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(300, 58)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(99, 21)
        Me.cboDepartment.TabIndex = 178
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(196, 61)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 13)
        Me.Label20.TabIndex = 186
        Me.Label20.Text = "Department"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(4, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "F.Y."
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(78, 33)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 174
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(197, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 185
        Me.Label9.Text = "Group"
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(300, 81)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(99, 21)
        Me.cboClass.TabIndex = 179
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 183
        Me.Label5.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(78, 57)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(87, 21)
        Me.cboMonth.TabIndex = 175
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(77, 81)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(88, 21)
        Me.cboBranch.TabIndex = 176
        '
        'sprEmployeeList
        '
        Me.sprEmployeeList.About = "3.0.2004.2005"
        Me.sprEmployeeList.AccessibleDescription = "sprEmployeeList, Sheet1, Row 0, Column 0, "
        Me.sprEmployeeList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeList.ContextMenuStrip = Me.cnxtMenustrip
        Me.sprEmployeeList.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprEmployeeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeList.Location = New System.Drawing.Point(0, 113)
        Me.sprEmployeeList.Name = "sprEmployeeList"
        Me.sprEmployeeList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployeeList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeList_Sheet1})
        Me.sprEmployeeList.Size = New System.Drawing.Size(922, 496)
        Me.sprEmployeeList.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployeeList.TextTipAppearance = TipAppearance1
        '
        'cnxtMenustrip
        '
        Me.cnxtMenustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ExporttoExcelToolStripMenuItem})
        Me.cnxtMenustrip.Name = "cnxtMenustrip"
        Me.cnxtMenustrip.Size = New System.Drawing.Size(148, 48)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExporttoExcelToolStripMenuItem
        '
        Me.ExporttoExcelToolStripMenuItem.Name = "ExporttoExcelToolStripMenuItem"
        Me.ExporttoExcelToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExporttoExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'sprEmployeeList_Sheet1
        '
        Me.sprEmployeeList_Sheet1.Reset()
        Me.sprEmployeeList_Sheet1.SheetName = "Sheet1"
        Me.sprEmployeeList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployeeList_Sheet1.ColumnCount = 5
        Me.sprEmployeeList_Sheet1.RowCount = 20
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee Name"
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Birth"
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date of Joining"
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployeeList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Leaving"
        Me.sprEmployeeList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployeeList_Sheet1.Columns.Get(0).AllowAutoSort = True
        Me.sprEmployeeList_Sheet1.Columns.Get(0).Label = "Employee Name"
        Me.sprEmployeeList_Sheet1.Columns.Get(0).Width = 209.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2012, 1, 2, 16, 5, 37, 0)
        DateTimeCellType1.TimeDefault = New Date(2012, 1, 2, 16, 5, 37, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeList_Sheet1.Columns.Get(1).CellType = DateTimeCellType1
        Me.sprEmployeeList_Sheet1.Columns.Get(1).Label = "Date of Birth"
        Me.sprEmployeeList_Sheet1.Columns.Get(1).Width = 94.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2012, 1, 2, 16, 6, 1, 0)
        DateTimeCellType2.TimeDefault = New Date(2012, 1, 2, 16, 6, 1, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeList_Sheet1.Columns.Get(2).CellType = DateTimeCellType2
        Me.sprEmployeeList_Sheet1.Columns.Get(2).Label = "Date of Joining"
        Me.sprEmployeeList_Sheet1.Columns.Get(2).Width = 93.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2012, 1, 2, 16, 6, 25, 0)
        DateTimeCellType3.TimeDefault = New Date(2012, 1, 2, 16, 6, 25, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEmployeeList_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprEmployeeList_Sheet1.Columns.Get(3).Label = "Date of Leaving"
        Me.sprEmployeeList_Sheet1.Columns.Get(3).Width = 101.0!
        Me.sprEmployeeList_Sheet1.Columns.Get(4).Visible = False
        Me.sprEmployeeList_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployeeList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployeeList_Sheet1.Rows.Default.Height = 25.0!
        Me.sprEmployeeList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmployeeList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployeeList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEmployeeDOJDOLDOBDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(951, 609)
        Me.Controls.Add(Me.sprEmployeeList)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEmployeeDOJDOLDOBDetails"
        Me.Text = "Employee Monthly list of DOJ,DOB And DOL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprEmployeeList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtMenustrip.ResumeLayout(False)
        CType(Me.sprEmployeeList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbldeductorname As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents mskDateTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents mskDateFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents cboWorkingAT As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents sprEmployeeList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkDOL As System.Windows.Forms.CheckBox
    Friend WithEvents chkDOJ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDOB As System.Windows.Forms.CheckBox
    Friend WithEvents cnxtMenustrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExporttoExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
