Partial Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim MaskCellType9 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeWiseLeaveStructure))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnReplaceLeaveStructure = New System.Windows.Forms.Button
        Me.pnlCopyLeaveStructure = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.sprEmpList = New FarPoint.Win.Spread.FpSpread
        Me.sprEmpList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.chkDoNotShowLeftEmpoyee = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblnAME = New System.Windows.Forms.Label
        Me.pnlLeaveMaster = New System.Windows.Forms.Panel
        Me.btnCloseLeave = New System.Windows.Forms.Button
        Me.btnSaveLeave = New System.Windows.Forms.Button
        Me.sprOrgLeaves = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteRowssToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetMonthlyLeaveMinMax = New System.Windows.Forms.ToolStripMenuItem
        Me.sprOrgLeaves_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnLeaveApplicable = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.cboClas = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cboLeaveDepartment = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.cboEmployee = New System.Windows.Forms.ComboBox
        Me.cboDesignation = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboLeaveBranch = New System.Windows.Forms.ComboBox
        Me.cboFy = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.sprLeaveStructure = New FarPoint.Win.Spread.FpSpread
        Me.sprLeaveStructure_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        Me.pnlCopyLeaveStructure.SuspendLayout()
        CType(Me.sprEmpList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmpList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlLeaveMaster.SuspendLayout()
        CType(Me.sprOrgLeaves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprOrgLeaves_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLeaveStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLeaveStructure_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnReplaceLeaveStructure)
        Me.Panel2.Controls.Add(Me.pnlCopyLeaveStructure)
        Me.Panel2.Controls.Add(Me.chkDoNotShowLeftEmpoyee)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.pnlLeaveMaster)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.btnLeaveApplicable)
        Me.Panel2.Controls.Add(Me.btnCopy)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.cboClas)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.cboLeaveDepartment)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.cboEmployee)
        Me.Panel2.Controls.Add(Me.cboDesignation)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.cboLeaveBranch)
        Me.Panel2.Controls.Add(Me.cboFy)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.sprLeaveStructure)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 741)
        Me.Panel2.TabIndex = 140
        '
        'btnReplaceLeaveStructure
        '
        Me.btnReplaceLeaveStructure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReplaceLeaveStructure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReplaceLeaveStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplaceLeaveStructure.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnReplaceLeaveStructure.Location = New System.Drawing.Point(605, 71)
        Me.btnReplaceLeaveStructure.Name = "btnReplaceLeaveStructure"
        Me.btnReplaceLeaveStructure.Size = New System.Drawing.Size(316, 27)
        Me.btnReplaceLeaveStructure.TabIndex = 107
        Me.btnReplaceLeaveStructure.Text = "Replace Leave Structure from Excel Template"
        Me.ToolTip1.SetToolTip(Me.btnReplaceLeaveStructure, "Replace Leave Structure from Excel Template (Import Excel Template)")
        Me.btnReplaceLeaveStructure.UseVisualStyleBackColor = True
        '
        'pnlCopyLeaveStructure
        '
        Me.pnlCopyLeaveStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCopyLeaveStructure.Controls.Add(Me.CheckBox1)
        Me.pnlCopyLeaveStructure.Controls.Add(Me.Button2)
        Me.pnlCopyLeaveStructure.Controls.Add(Me.Label1)
        Me.pnlCopyLeaveStructure.Controls.Add(Me.sprEmpList)
        Me.pnlCopyLeaveStructure.Controls.Add(Me.Label2)
        Me.pnlCopyLeaveStructure.Controls.Add(Me.btnApply)
        Me.pnlCopyLeaveStructure.Location = New System.Drawing.Point(291, 47)
        Me.pnlCopyLeaveStructure.Name = "pnlCopyLeaveStructure"
        Me.pnlCopyLeaveStructure.Size = New System.Drawing.Size(31, 21)
        Me.pnlCopyLeaveStructure.TabIndex = 98
        Me.pnlCopyLeaveStructure.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(3, 530)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox1.TabIndex = 103
        Me.CheckBox1.Text = "Select All"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Click here to select all the Employee(s).")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button2.Location = New System.Drawing.Point(365, 530)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 24)
        Me.Button2.TabIndex = 102
        Me.Button2.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.Button2, "Click here to Close this window.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(99, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 15)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Copy Leave Structure to Employees"
        '
        'sprEmpList
        '
        Me.sprEmpList.About = "3.0.2004.2005"
        Me.sprEmpList.AccessibleDescription = "sprEmpList, Sheet1, Row 0, Column 0, "
        Me.sprEmpList.BackColor = System.Drawing.Color.White
        Me.sprEmpList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmpList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEmpList.EditModeReplace = True
        Me.sprEmpList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmpList.Location = New System.Drawing.Point(-1, 26)
        Me.sprEmpList.Name = "sprEmpList"
        Me.sprEmpList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmpList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmpList_Sheet1})
        Me.sprEmpList.Size = New System.Drawing.Size(432, 502)
        Me.sprEmpList.TabIndex = 100
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmpList.TextTipAppearance = TipAppearance1
        Me.sprEmpList.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'sprEmpList_Sheet1
        '
        Me.sprEmpList_Sheet1.Reset()
        Me.sprEmpList_Sheet1.SheetName = "Sheet1"
        '
        'SheetView
        '
        Me.sprEmpList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'SheetView
        '
        Me.sprEmpList_Sheet1.ColumnCount = 4
        Me.sprEmpList_Sheet1.RowCount = 10
        Me.sprEmpList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprEmpList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Code"
        Me.sprEmpList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name"
        Me.sprEmpList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Copy"
        Me.sprEmpList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmpList_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        Me.sprEmpList_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprEmpList_Sheet1.Columns.Get(0).Visible = False
        Me.sprEmpList_Sheet1.Columns.Get(1).Label = "Code"
        Me.sprEmpList_Sheet1.Columns.Get(1).Width = 99.0!
        Me.sprEmpList_Sheet1.Columns.Get(2).Label = "Name"
        Me.sprEmpList_Sheet1.Columns.Get(2).Width = 230.0!
        Me.sprEmpList_Sheet1.Columns.Get(3).Label = "Copy"
        Me.sprEmpList_Sheet1.Columns.Get(3).Width = 50.0!
        Me.sprEmpList_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmpList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmpList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprEmpList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmpList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 565)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(414, 44)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Note : It copies all the details i.e. Opening Balance , carry forward status of s" & _
            "elected Employee to all employee(s) of selected criteria."
        '
        'btnApply
        '
        Me.btnApply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnApply.Location = New System.Drawing.Point(299, 530)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(62, 24)
        Me.btnApply.TabIndex = 98
        Me.btnApply.Text = "&Apply "
        Me.ToolTip1.SetToolTip(Me.btnApply, "Click here to apply Leave Structure of Selected Employee to all Employee(s) of s" & _
                "elected criteria.")
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'chkDoNotShowLeftEmpoyee
        '
        Me.chkDoNotShowLeftEmpoyee.AutoSize = True
        Me.chkDoNotShowLeftEmpoyee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotShowLeftEmpoyee.Location = New System.Drawing.Point(657, 115)
        Me.chkDoNotShowLeftEmpoyee.Name = "chkDoNotShowLeftEmpoyee"
        Me.chkDoNotShowLeftEmpoyee.Size = New System.Drawing.Size(162, 17)
        Me.chkDoNotShowLeftEmpoyee.TabIndex = 105
        Me.chkDoNotShowLeftEmpoyee.Text = "Do Not Show Left Employees"
        Me.chkDoNotShowLeftEmpoyee.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.lblnAME)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1014, 45)
        Me.Panel3.TabIndex = 104
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(401, 1)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(213, 15)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "Leave Structure (Employeewise)"
        '
        'lblnAME
        '
        Me.lblnAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnAME.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblnAME.Location = New System.Drawing.Point(0, 23)
        Me.lblnAME.Name = "lblnAME"
        Me.lblnAME.Size = New System.Drawing.Size(1014, 15)
        Me.lblnAME.TabIndex = 103
        Me.lblnAME.Text = "Leave Structure (Employeewise)"
        Me.lblnAME.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLeaveMaster
        '
        Me.pnlLeaveMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLeaveMaster.Controls.Add(Me.btnCloseLeave)
        Me.pnlLeaveMaster.Controls.Add(Me.btnSaveLeave)
        Me.pnlLeaveMaster.Controls.Add(Me.sprOrgLeaves)
        Me.pnlLeaveMaster.Location = New System.Drawing.Point(12, 362)
        Me.pnlLeaveMaster.Name = "pnlLeaveMaster"
        Me.pnlLeaveMaster.Size = New System.Drawing.Size(543, 171)
        Me.pnlLeaveMaster.TabIndex = 100
        Me.pnlLeaveMaster.Visible = False
        '
        'btnCloseLeave
        '
        Me.btnCloseLeave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseLeave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseLeave.Location = New System.Drawing.Point(273, 137)
        Me.btnCloseLeave.Name = "btnCloseLeave"
        Me.btnCloseLeave.Size = New System.Drawing.Size(57, 24)
        Me.btnCloseLeave.TabIndex = 98
        Me.btnCloseLeave.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnCloseLeave, "Click here to close")
        Me.btnCloseLeave.UseVisualStyleBackColor = True
        '
        'btnSaveLeave
        '
        Me.btnSaveLeave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveLeave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveLeave.Location = New System.Drawing.Point(210, 137)
        Me.btnSaveLeave.Name = "btnSaveLeave"
        Me.btnSaveLeave.Size = New System.Drawing.Size(57, 24)
        Me.btnSaveLeave.TabIndex = 97
        Me.btnSaveLeave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.btnSaveLeave, "Click here to save Leaves applicable is Organisations")
        Me.btnSaveLeave.UseVisualStyleBackColor = True
        '
        'sprOrgLeaves
        '
        Me.sprOrgLeaves.About = "3.0.2004.2005"
        Me.sprOrgLeaves.AccessibleDescription = "sprOrgLeaves, Sheet1, Row 0, Column 0, "
        Me.sprOrgLeaves.BackColor = System.Drawing.Color.White
        Me.sprOrgLeaves.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprOrgLeaves.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentColumn
        Me.sprOrgLeaves.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprOrgLeaves.EditModeReplace = True
        Me.sprOrgLeaves.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOrgLeaves.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprOrgLeaves.Location = New System.Drawing.Point(3, 3)
        Me.sprOrgLeaves.Name = "sprOrgLeaves"
        Me.sprOrgLeaves.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOrgLeaves.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOrgLeaves_Sheet1})
        Me.sprOrgLeaves.Size = New System.Drawing.Size(536, 128)
        Me.sprOrgLeaves.TabIndex = 6
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOrgLeaves.TextTipAppearance = TipAppearance2
        Me.sprOrgLeaves.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.ToolTip1.SetToolTip(Me.sprOrgLeaves, "Leaves Applicable for Organisations")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowsToolStripMenuItem, Me.DeleteRowssToolStripMenuItem, Me.PrintPreviewSheetToolStripMenuItem, Me.mnuSetMonthlyLeaveMinMax})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(326, 92)
        '
        'InsertRowsToolStripMenuItem
        '
        Me.InsertRowsToolStripMenuItem.Name = "InsertRowsToolStripMenuItem"
        Me.InsertRowsToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.InsertRowsToolStripMenuItem.Text = "Insert Row(s)"
        '
        'DeleteRowssToolStripMenuItem
        '
        Me.DeleteRowssToolStripMenuItem.Name = "DeleteRowssToolStripMenuItem"
        Me.DeleteRowssToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.DeleteRowssToolStripMenuItem.Text = "Delete Rows(s)"
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print / Preview Sheet"
        '
        'mnuSetMonthlyLeaveMinMax
        '
        Me.mnuSetMonthlyLeaveMinMax.Name = "mnuSetMonthlyLeaveMinMax"
        Me.mnuSetMonthlyLeaveMinMax.Size = New System.Drawing.Size(325, 22)
        Me.mnuSetMonthlyLeaveMinMax.Text = "Set Monthly Leave(s) as Min. and Max. Leave(s)."
        '
        'sprOrgLeaves_Sheet1
        '
        Me.sprOrgLeaves_Sheet1.Reset()
        Me.sprOrgLeaves_Sheet1.SheetName = "Sheet1"
        '
        'SheetView
        '
        Me.sprOrgLeaves_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'SheetView
        '
        Me.sprOrgLeaves_Sheet1.ColumnCount = 3
        Me.sprOrgLeaves_Sheet1.RowCount = 5
        Me.sprOrgLeaves_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Paid Leave ID"
        Me.sprOrgLeaves_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of Paid Leave"
        Me.sprOrgLeaves_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Remark"
        Me.sprOrgLeaves_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprOrgLeaves_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOrgLeaves_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprOrgLeaves_Sheet1.Columns.Get(0).Label = "Paid Leave ID"
        Me.sprOrgLeaves_Sheet1.Columns.Get(0).Visible = False
        Me.sprOrgLeaves_Sheet1.Columns.Get(1).Label = "Name of Paid Leave"
        Me.sprOrgLeaves_Sheet1.Columns.Get(1).Width = 169.0!
        Me.sprOrgLeaves_Sheet1.Columns.Get(2).Label = "Remark"
        Me.sprOrgLeaves_Sheet1.Columns.Get(2).Width = 314.0!
        Me.sprOrgLeaves_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprOrgLeaves_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprOrgLeaves_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprOrgLeaves_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprOrgLeaves_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprOrgLeaves_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOrgLeaves_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprOrgLeaves_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 536)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(312, 13)
        Me.LinkLabel1.TabIndex = 102
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click here to View Leaves Applicable for Organisation"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Click here to view Leaves applicable in Organisation.")
        '
        'btnLeaveApplicable
        '
        Me.btnLeaveApplicable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLeaveApplicable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeaveApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeaveApplicable.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnLeaveApplicable.Location = New System.Drawing.Point(9, 699)
        Me.btnLeaveApplicable.Name = "btnLeaveApplicable"
        Me.btnLeaveApplicable.Size = New System.Drawing.Size(184, 24)
        Me.btnLeaveApplicable.TabIndex = 99
        Me.btnLeaveApplicable.Text = "Leaves Applicable for Organisation"
        Me.btnLeaveApplicable.UseVisualStyleBackColor = True
        Me.btnLeaveApplicable.Visible = False
        '
        'btnCopy
        '
        Me.btnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCopy.Location = New System.Drawing.Point(668, 46)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(98, 24)
        Me.btnCopy.TabIndex = 97
        Me.btnCopy.Text = "Copy Structure"
        Me.ToolTip1.SetToolTip(Me.btnCopy, "Click here to Copy Leave Structure of Selected Employee to other Employee(s).")
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(317, 83)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(75, 15)
        Me.Label38.TabIndex = 12
        Me.Label38.Text = "Class / Level"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(317, 56)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(72, 15)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Department"
        '
        'cboClas
        '
        Me.cboClas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClas.FormattingEnabled = True
        Me.cboClas.Location = New System.Drawing.Point(397, 82)
        Me.cboClas.Name = "cboClas"
        Me.cboClas.Size = New System.Drawing.Size(193, 21)
        Me.cboClas.TabIndex = 19
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(11, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 15)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Branch"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(11, 84)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(73, 15)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Designation"
        '
        'cboLeaveDepartment
        '
        Me.cboLeaveDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeaveDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLeaveDepartment.FormattingEnabled = True
        Me.cboLeaveDepartment.Location = New System.Drawing.Point(397, 58)
        Me.cboLeaveDepartment.Name = "cboLeaveDepartment"
        Me.cboLeaveDepartment.Size = New System.Drawing.Size(193, 21)
        Me.cboLeaveDepartment.TabIndex = 16
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(767, 46)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(154, 24)
        Me.btnClose.TabIndex = 96
        Me.btnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to Exit from Leave Structure")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(605, 46)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 24)
        Me.btnSave.TabIndex = 95
        Me.btnSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save Leave Structure of Selected Employee")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cboEmployee
        '
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Enabled = False
        Me.cboEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployee.FormattingEnabled = True
        Me.cboEmployee.Items.AddRange(New Object() {"MON", "TUE", "WED", "THUR", "FRI", "SAT", "SUN"})
        Me.cboEmployee.Location = New System.Drawing.Point(101, 113)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.Size = New System.Drawing.Size(366, 21)
        Me.cboEmployee.TabIndex = 23
        '
        'cboDesignation
        '
        Me.cboDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDesignation.FormattingEnabled = True
        Me.cboDesignation.Location = New System.Drawing.Point(101, 82)
        Me.cboDesignation.Name = "cboDesignation"
        Me.cboDesignation.Size = New System.Drawing.Size(193, 21)
        Me.cboDesignation.TabIndex = 18
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(11, 114)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 15)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Employee"
        '
        'cboLeaveBranch
        '
        Me.cboLeaveBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeaveBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLeaveBranch.FormattingEnabled = True
        Me.cboLeaveBranch.Items.AddRange(New Object() {""})
        Me.cboLeaveBranch.Location = New System.Drawing.Point(101, 58)
        Me.cboLeaveBranch.Name = "cboLeaveBranch"
        Me.cboLeaveBranch.Size = New System.Drawing.Size(193, 21)
        Me.cboLeaveBranch.TabIndex = 15
        '
        'cboFy
        '
        Me.cboFy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFy.Enabled = False
        Me.cboFy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFy.FormattingEnabled = True
        Me.cboFy.Items.AddRange(New Object() {"ALL"})
        Me.cboFy.Location = New System.Drawing.Point(498, 113)
        Me.cboFy.Name = "cboFy"
        Me.cboFy.Size = New System.Drawing.Size(130, 21)
        Me.cboFy.TabIndex = 20
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(470, 116)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 15)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "F.Y."
        '
        'sprLeaveStructure
        '
        Me.sprLeaveStructure.About = "3.0.2004.2005"
        Me.sprLeaveStructure.AccessibleDescription = "sprLeaveStructure, Sheet1, Row 0, Column 0, "
        Me.sprLeaveStructure.BackColor = System.Drawing.Color.White
        Me.sprLeaveStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLeaveStructure.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentColumn
        Me.sprLeaveStructure.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprLeaveStructure.EditModeReplace = True
        Me.sprLeaveStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLeaveStructure.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprLeaveStructure.Location = New System.Drawing.Point(12, 138)
        Me.sprLeaveStructure.MoveActiveOnFocus = False
        Me.sprLeaveStructure.Name = "sprLeaveStructure"
        Me.sprLeaveStructure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLeaveStructure.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLeaveStructure_Sheet1})
        Me.sprLeaveStructure.Size = New System.Drawing.Size(993, 395)
        Me.sprLeaveStructure.TabIndex = 7
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLeaveStructure.TextTipAppearance = TipAppearance3
        Me.sprLeaveStructure.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        Me.ToolTip1.SetToolTip(Me.sprLeaveStructure, "Leave Structure of Selected Employee. Right click to add ,delete rows & Print , pr" & _
                "eview sheet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'sprLeaveStructure_Sheet1
        '
        Me.sprLeaveStructure_Sheet1.Reset()
        Me.sprLeaveStructure_Sheet1.SheetName = "Sheet1"
        '
        'SheetView
        '
        Me.sprLeaveStructure_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'SheetView
        '
        Me.sprLeaveStructure_Sheet1.ColumnCount = 9
        Me.sprLeaveStructure_Sheet1.RowCount = 50
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "F.Y."
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Paid Leaves"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Carry Forward"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Encah / Not"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Monthly Allowed Leaves"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Annually Allowed Leaves"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Leaves in continuation"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Balance Leaves (if any) (needed only for first entry for the employee)"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Remark (if any)"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLeaveStructure_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLeaveStructure_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        MaskCellType9.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType9.Mask = "####-####"
        Me.sprLeaveStructure_Sheet1.Columns.Get(0).CellType = MaskCellType9
        Me.sprLeaveStructure_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveStructure_Sheet1.Columns.Get(0).Label = "F.Y."
        Me.sprLeaveStructure_Sheet1.Columns.Get(0).Width = 71.0!
        Me.sprLeaveStructure_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLeaveStructure_Sheet1.Columns.Get(1).Label = "Paid Leaves"
        Me.sprLeaveStructure_Sheet1.Columns.Get(1).Width = 88.0!
        Me.sprLeaveStructure_Sheet1.Columns.Get(2).CellType = CheckBoxCellType9
        Me.sprLeaveStructure_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveStructure_Sheet1.Columns.Get(2).Label = "Carry Forward"
        Me.sprLeaveStructure_Sheet1.Columns.Get(3).CellType = CheckBoxCellType10
        Me.sprLeaveStructure_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLeaveStructure_Sheet1.Columns.Get(3).Label = "Encah / Not"
        Me.sprLeaveStructure_Sheet1.Columns.Get(3).Width = 53.0!
        NumberCellType5.DecimalPlaces = 2
        Me.sprLeaveStructure_Sheet1.Columns.Get(4).CellType = NumberCellType5
        Me.sprLeaveStructure_Sheet1.Columns.Get(4).Label = "Monthly Allowed Leaves"
        Me.sprLeaveStructure_Sheet1.Columns.Get(4).Width = 95.0!
        NumberCellType6.DecimalPlaces = 2
        Me.sprLeaveStructure_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.sprLeaveStructure_Sheet1.Columns.Get(5).Label = "Annually Allowed Leaves"
        Me.sprLeaveStructure_Sheet1.Columns.Get(5).Width = 95.0!
        NumberCellType7.DecimalPlaces = 2
        Me.sprLeaveStructure_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.sprLeaveStructure_Sheet1.Columns.Get(6).Label = "Leaves in continuation"
        Me.sprLeaveStructure_Sheet1.Columns.Get(6).Width = 80.0!
        NumberCellType8.DecimalPlaces = 2
        Me.sprLeaveStructure_Sheet1.Columns.Get(7).CellType = NumberCellType8
        Me.sprLeaveStructure_Sheet1.Columns.Get(7).Label = "Balance Leaves (if any) (needed only for first entry for the employee)"
        Me.sprLeaveStructure_Sheet1.Columns.Get(7).Width = 204.0!
        Me.sprLeaveStructure_Sheet1.Columns.Get(8).Label = "Remark (if any)"
        Me.sprLeaveStructure_Sheet1.Columns.Get(8).Width = 194.0!
        Me.sprLeaveStructure_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLeaveStructure_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLeaveStructure_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLeaveStructure_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLeaveStructure_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLeaveStructure_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLeaveStructure_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprLeaveStructure_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(4, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(988, 2)
        Me.Label3.TabIndex = 101
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'frmEmployeeWiseLeaveStructure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(Resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEmployeeWiseLeaveStructure"
        Me.Text = "Employeewise Leave Structure"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlCopyLeaveStructure.ResumeLayout(False)
        Me.pnlCopyLeaveStructure.PerformLayout()
        CType(Me.sprEmpList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmpList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlLeaveMaster.ResumeLayout(False)
        CType(Me.sprOrgLeaves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprOrgLeaves_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLeaveStructure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLeaveStructure_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
