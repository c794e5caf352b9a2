Partial Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequestApproval))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType10 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType11 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType12 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType13 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim DateTimeCellType14 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grpSendMessage = New System.Windows.Forms.GroupBox
        Me.btnMessageCancel = New System.Windows.Forms.Button
        Me.btnSandMessage = New System.Windows.Forms.Button
        Me.txtMessageText = New System.Windows.Forms.TextBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.txtToEmployee = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.grpCustomize = New System.Windows.Forms.GroupBox
        Me.butOk = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.sprCustomizeMonthlyRegister = New FarPoint.Win.Spread.FpSpread
        Me.sprCustomizeMonthlyRegister_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprApprovalList = New FarPoint.Win.Spread.FpSpread
        Me.cnxtRequest = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuApproveRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLeaveHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.UnhideAllHiddenColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprApprovalList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.btnLeaveHistory = New System.Windows.Forms.Button
        Me.btnCustomize = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mskToDate = New System.Windows.Forms.MaskedTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.mskFromdate = New System.Windows.Forms.MaskedTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.cboDepartment = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblReadOnly = New System.Windows.Forms.Label
        Me.lblFY = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.RequestToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.grpSendMessage.SuspendLayout()
        Me.grpCustomize.SuspendLayout()
        CType(Me.sprCustomizeMonthlyRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomizeMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprApprovalList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtRequest.SuspendLayout()
        CType(Me.sprApprovalList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.grpCustomize)
        Me.GroupBox2.Controls.Add(Me.sprApprovalList)
        Me.GroupBox2.Controls.Add(Me.lblPeriod)
        Me.GroupBox2.Controls.Add(Me.btnLeaveHistory)
        Me.GroupBox2.Controls.Add(Me.btnCustomize)
        Me.GroupBox2.Controls.Add(Me.grpSendMessage)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 71)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1344, 679)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        'grpSendMessage
        Me.grpSendMessage.BackColor = System.Drawing.Color.Transparent
        Me.grpSendMessage.Controls.Add(Me.btnMessageCancel)
        Me.grpSendMessage.Controls.Add(Me.btnSandMessage)
        Me.grpSendMessage.Controls.Add(Me.txtMessageText)
        Me.grpSendMessage.Controls.Add(Me.txtFrom)
        Me.grpSendMessage.Controls.Add(Me.txtToEmployee)
        Me.grpSendMessage.Controls.Add(Me.Label11)
        Me.grpSendMessage.Controls.Add(Me.Label10)
        Me.grpSendMessage.Controls.Add(Me.Label8)
        Me.grpSendMessage.Location = New System.Drawing.Point(172, 7)
        Me.grpSendMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSendMessage.Name = "grpSendMessage"
        Me.grpSendMessage.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSendMessage.Size = New System.Drawing.Size(1000, 629)
        Me.grpSendMessage.TabIndex = 52
        Me.grpSendMessage.TabStop = False
        Me.grpSendMessage.Text = "Send Message"
        Me.grpSendMessage.Visible = False
        'btnMessageCancel
        Me.btnMessageCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMessageCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMessageCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessageCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMessageCancel.Location = New System.Drawing.Point(917, 581)
        Me.btnMessageCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnMessageCancel.Name = "btnMessageCancel"
        Me.btnMessageCancel.Size = New System.Drawing.Size(75, 32)
        Me.btnMessageCancel.TabIndex = 87
        Me.btnMessageCancel.Text = "&Cancel"
        Me.RequestToolTip.SetToolTip(Me.btnMessageCancel, "Clik here to customise following Request Structure .i.e. you can hide & unhide th" & _
                "e columns")
        Me.btnMessageCancel.UseVisualStyleBackColor = True
        'btnSandMessage
        Me.btnSandMessage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSandMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSandMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSandMessage.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSandMessage.Location = New System.Drawing.Point(841, 581)
        Me.btnSandMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSandMessage.Name = "btnSandMessage"
        Me.btnSandMessage.Size = New System.Drawing.Size(75, 32)
        Me.btnSandMessage.TabIndex = 86
        Me.btnSandMessage.Text = "&Send"
        Me.RequestToolTip.SetToolTip(Me.btnSandMessage, "Clik here to customise following Request Structure .i.e. you can hide & unhide th" & _
                "e columns")
        Me.btnSandMessage.UseVisualStyleBackColor = True
        'txtMessageText
        Me.txtMessageText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessageText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessageText.Location = New System.Drawing.Point(152, 92)
        Me.txtMessageText.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMessageText.Multiline = True
        Me.txtMessageText.Name = "txtMessageText"
        Me.txtMessageText.Size = New System.Drawing.Size(839, 465)
        Me.txtMessageText.TabIndex = 85
        'txtFrom
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrom.Location = New System.Drawing.Point(152, 64)
        Me.txtFrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(839, 24)
        Me.txtFrom.TabIndex = 84
        'txtToEmployee
        Me.txtToEmployee.BackColor = System.Drawing.Color.White
        Me.txtToEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToEmployee.Location = New System.Drawing.Point(152, 34)
        Me.txtToEmployee.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtToEmployee.Name = "txtToEmployee"
        Me.txtToEmployee.ReadOnly = True
        Me.txtToEmployee.Size = New System.Drawing.Size(839, 24)
        Me.txtToEmployee.TabIndex = 83
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 95)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 18)
        Me.Label11.TabIndex = 82
        Me.Label11.Text = "Message Text"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 66)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 18)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "From "
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 37)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 18)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "To"
        'grpCustomize
        Me.grpCustomize.Controls.Add(Me.butOk)
        Me.grpCustomize.Controls.Add(Me.butCancel)
        Me.grpCustomize.Controls.Add(Me.sprCustomizeMonthlyRegister)
        Me.grpCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomize.Location = New System.Drawing.Point(437, 50)
        Me.grpCustomize.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomize.Name = "grpCustomize"
        Me.grpCustomize.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpCustomize.Size = New System.Drawing.Size(499, 580)
        Me.grpCustomize.TabIndex = 51
        Me.grpCustomize.TabStop = False
        Me.grpCustomize.Text = "Customize Request Register"
        Me.grpCustomize.Visible = False
        'butOk
        Me.butOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.butOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butOk.ForeColor = System.Drawing.Color.BlueViolet
        Me.butOk.Location = New System.Drawing.Point(175, 529)
        Me.butOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(75, 28)
        Me.butOk.TabIndex = 38
        Me.butOk.Text = "&Ok"
        Me.RequestToolTip.SetToolTip(Me.butOk, "Click here to save customization in REquest Register.")
        Me.butOk.UseVisualStyleBackColor = False
        'butCancel
        Me.butCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.butCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.butCancel.Location = New System.Drawing.Point(251, 529)
        Me.butCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 28)
        Me.butCancel.TabIndex = 39
        Me.butCancel.Text = "&Cancel"
        Me.RequestToolTip.SetToolTip(Me.butCancel, "Click here to exit from Customize Request Register")
        Me.butCancel.UseVisualStyleBackColor = False
        'sprCustomizeMonthlyRegister
        Me.sprCustomizeMonthlyRegister.About = "3.0.2004.2005"
        Me.sprCustomizeMonthlyRegister.AccessibleDescription = "sprCustomizeMonthlyRegister, Sheet1, Row 0, Column 0, "
        Me.sprCustomizeMonthlyRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomizeMonthlyRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomizeMonthlyRegister.EditModeReplace = True
        Me.sprCustomizeMonthlyRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomizeMonthlyRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprCustomizeMonthlyRegister.Location = New System.Drawing.Point(31, 23)
        Me.sprCustomizeMonthlyRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprCustomizeMonthlyRegister.Name = "sprCustomizeMonthlyRegister"
        Me.sprCustomizeMonthlyRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomizeMonthlyRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomizeMonthlyRegister_Sheet1})
        Me.sprCustomizeMonthlyRegister.Size = New System.Drawing.Size(438, 498)
        Me.sprCustomizeMonthlyRegister.TabIndex = 37
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomizeMonthlyRegister.TextTipAppearance = TipAppearance1
        'sprCustomizeMonthlyRegister_Sheet1
        Me.sprCustomizeMonthlyRegister_Sheet1.Reset()
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCustomizeMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnCount = 2
        Me.sprCustomizeMonthlyRegister_Sheet1.RowCount = 9
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(0, 1).Value = "Branch"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(1, 0).Value = False
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(1, 1).Value = "Department"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(2, 1).Value = "Employee Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(3, 1).Value = "Employee Code"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(4, 1).Value = "IN Time"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(5, 1).Value = "OUT Time"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(6, 1).Value = "Duration"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(7, 1).Value = "Attendance Status"
        Me.sprCustomizeMonthlyRegister_Sheet1.Cells.Get(8, 1).Value = "Request Code"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Hide"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Column Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).Label = "Hide"
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(0).Width = 40.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(1).Label = "Column Name"
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(1).Locked = True
        Me.sprCustomizeMonthlyRegister_Sheet1.Columns.Get(1).Width = 244.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.BestFitCols = True
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Footer = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Header = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.JobName = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.PrintInfo.Printer = ""
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCustomizeMonthlyRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.sprCustomizeMonthlyRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomizeMonthlyRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprApprovalList
        Me.sprApprovalList.About = "3.0.2004.2005"
        Me.sprApprovalList.AccessibleDescription = "sprApprovalList, Sheet1, Row 0, Column 0, "
        Me.sprApprovalList.BackColor = System.Drawing.SystemColors.Control
        Me.sprApprovalList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprApprovalList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprApprovalList.ContextMenuStrip = Me.cnxtRequest
        Me.sprApprovalList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprApprovalList.Location = New System.Drawing.Point(12, 49)
        Me.sprApprovalList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprApprovalList.Name = "sprApprovalList"
        Me.sprApprovalList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprApprovalList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprApprovalList_Sheet1})
        Me.sprApprovalList.Size = New System.Drawing.Size(1326, 628)
        Me.sprApprovalList.TabIndex = 1
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprApprovalList.TextTipAppearance = TipAppearance2
        Me.RequestToolTip.SetToolTip(Me.sprApprovalList, "Request Approval List")
        'cnxtRequest
        Me.cnxtRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnxtRequest.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cnxtRequest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApproveRequest, Me.mnuLeaveHistory, Me.ToolStripSeparator1, Me.UnhideAllHiddenColumnsToolStripMenuItem, Me.SendMessageToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuDeleteRows, Me.mnuPrint, Me.ExportToExcelToolStripMenuItem})
        Me.cnxtRequest.Name = "cnxtHoliDayMenu"
        Me.cnxtRequest.Size = New System.Drawing.Size(259, 198)
        'mnuApproveRequest
        Me.mnuApproveRequest.Name = "mnuApproveRequest"
        Me.mnuApproveRequest.Size = New System.Drawing.Size(258, 26)
        Me.mnuApproveRequest.Text = "Approve Request"
        'mnuLeaveHistory
        Me.mnuLeaveHistory.Name = "mnuLeaveHistory"
        Me.mnuLeaveHistory.Size = New System.Drawing.Size(258, 26)
        Me.mnuLeaveHistory.Text = "Leave History"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(255, 6)
        'UnhideAllHiddenColumnsToolStripMenuItem
        Me.UnhideAllHiddenColumnsToolStripMenuItem.Name = "UnhideAllHiddenColumnsToolStripMenuItem"
        Me.UnhideAllHiddenColumnsToolStripMenuItem.Size = New System.Drawing.Size(258, 26)
        Me.UnhideAllHiddenColumnsToolStripMenuItem.Text = "Unhide all Hidden Columns"
        'SendMessageToolStripMenuItem
        Me.SendMessageToolStripMenuItem.Name = "SendMessageToolStripMenuItem"
        Me.SendMessageToolStripMenuItem.Size = New System.Drawing.Size(258, 26)
        Me.SendMessageToolStripMenuItem.Text = "Send Message"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(255, 6)
        'mnuDeleteRows
        Me.mnuDeleteRows.Image = CType(resources.GetObject("mnuDeleteRows.Image"), System.Drawing.Image)
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Size = New System.Drawing.Size(258, 26)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        'mnuPrint
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(258, 26)
        Me.mnuPrint.Text = "Preview / Print Sheet"
        'ExportToExcelToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(258, 26)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        'sprApprovalList_Sheet1
        Me.sprApprovalList_Sheet1.Reset()
        Me.sprApprovalList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprApprovalList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprApprovalList_Sheet1.ColumnCount = 21
        Me.sprApprovalList_Sheet1.RowCount = 99
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee ID"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Request ID"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Request Type ID"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Request Date"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Employee Name"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Request For"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Leave Type"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "No. Of Days"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Date From"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Date To"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "In Time"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Out Time"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Responsibility Delegated To"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Extra Work Done On"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Compensatory Off on Date"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Optional Holiday "
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Reason if any"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Approve"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Remark"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Aproved By"
        Me.sprApprovalList_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Approve On"
        Me.sprApprovalList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprApprovalList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprApprovalList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprApprovalList_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprApprovalList_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprApprovalList_Sheet1.Columns.Get(0).Label = "Employee ID"
        Me.sprApprovalList_Sheet1.Columns.Get(0).Visible = False
        Me.sprApprovalList_Sheet1.Columns.Get(0).Width = 72.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprApprovalList_Sheet1.Columns.Get(1).CellType = NumberCellType2
        Me.sprApprovalList_Sheet1.Columns.Get(1).Label = "Request ID"
        Me.sprApprovalList_Sheet1.Columns.Get(1).Visible = False
        Me.sprApprovalList_Sheet1.Columns.Get(1).Width = 81.0!
        Me.sprApprovalList_Sheet1.Columns.Get(2).Label = "Request Type ID"
        Me.sprApprovalList_Sheet1.Columns.Get(2).Visible = False
        Me.sprApprovalList_Sheet1.Columns.Get(3).AllowAutoFilter = True
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2009, 2, 22, 11, 46, 11, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.TimeDefault = New Date(2009, 2, 22, 11, 46, 11, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprApprovalList_Sheet1.Columns.Get(3).CellType = DateTimeCellType8
        Me.sprApprovalList_Sheet1.Columns.Get(3).Label = "Request Date"
        Me.sprApprovalList_Sheet1.Columns.Get(3).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(3).Width = 68.0!
        Me.sprApprovalList_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(4).CellType = TextCellType1
        Me.sprApprovalList_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.Black
        Me.sprApprovalList_Sheet1.Columns.Get(4).Label = "Employee Name"
        Me.sprApprovalList_Sheet1.Columns.Get(4).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(4).Width = 164.0!
        Me.sprApprovalList_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(5).Label = "Request For"
        Me.sprApprovalList_Sheet1.Columns.Get(5).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(5).Width = 74.0!
        Me.sprApprovalList_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(6).Label = "Leave Type"
        Me.sprApprovalList_Sheet1.Columns.Get(6).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(6).Width = 72.0!
        Me.sprApprovalList_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(7).Label = "No. Of Days"
        Me.sprApprovalList_Sheet1.Columns.Get(7).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(7).Width = 66.0!
        Me.sprApprovalList_Sheet1.Columns.Get(8).AllowAutoFilter = True
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType9.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2009, 2, 23, 13, 43, 25, 0)
        DateTimeCellType9.TimeDefault = New Date(2009, 2, 23, 13, 43, 25, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(8).CellType = DateTimeCellType9
        Me.sprApprovalList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(8).Label = "Date From"
        Me.sprApprovalList_Sheet1.Columns.Get(8).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(8).Width = 73.0!
        Me.sprApprovalList_Sheet1.Columns.Get(9).AllowAutoFilter = True
        DateTimeCellType10.Calendar = CType(resources.GetObject("DateTimeCellType10.Calendar"), System.Globalization.Calendar)
        DateTimeCellType10.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType10.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType10.DateDefault = New Date(2009, 2, 23, 13, 43, 37, 0)
        DateTimeCellType10.TimeDefault = New Date(2009, 2, 23, 13, 43, 37, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(9).CellType = DateTimeCellType10
        Me.sprApprovalList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(9).Label = "Date To"
        Me.sprApprovalList_Sheet1.Columns.Get(9).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(9).Width = 71.0!
        Me.sprApprovalList_Sheet1.Columns.Get(10).AllowAutoFilter = True
        DateTimeCellType11.Calendar = CType(resources.GetObject("DateTimeCellType11.Calendar"), System.Globalization.Calendar)
        DateTimeCellType11.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType11.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType11.DateDefault = New Date(2009, 2, 23, 13, 43, 54, 0)
        DateTimeCellType11.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType11.TimeDefault = New Date(2009, 2, 23, 13, 43, 54, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(10).CellType = DateTimeCellType11
        Me.sprApprovalList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(10).Label = "In Time"
        Me.sprApprovalList_Sheet1.Columns.Get(10).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(10).Width = 75.0!
        Me.sprApprovalList_Sheet1.Columns.Get(11).AllowAutoFilter = True
        DateTimeCellType12.Calendar = CType(resources.GetObject("DateTimeCellType12.Calendar"), System.Globalization.Calendar)
        DateTimeCellType12.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType12.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType12.DateDefault = New Date(2009, 2, 23, 13, 43, 54, 0)
        DateTimeCellType12.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        DateTimeCellType12.TimeDefault = New Date(2009, 2, 23, 13, 43, 54, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(11).CellType = DateTimeCellType12
        Me.sprApprovalList_Sheet1.Columns.Get(11).Label = "Out Time"
        Me.sprApprovalList_Sheet1.Columns.Get(11).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(11).Width = 75.0!
        Me.sprApprovalList_Sheet1.Columns.Get(12).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(12).Label = "Responsibility Delegated To"
        Me.sprApprovalList_Sheet1.Columns.Get(12).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(12).Width = 128.0!
        Me.sprApprovalList_Sheet1.Columns.Get(13).AllowAutoFilter = True
        DateTimeCellType13.Calendar = CType(resources.GetObject("DateTimeCellType13.Calendar"), System.Globalization.Calendar)
        DateTimeCellType13.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType13.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType13.DateDefault = New Date(2009, 2, 23, 13, 44, 24, 0)
        DateTimeCellType13.TimeDefault = New Date(2009, 2, 23, 13, 44, 24, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(13).CellType = DateTimeCellType13
        Me.sprApprovalList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(13).Label = "Extra Work Done On"
        Me.sprApprovalList_Sheet1.Columns.Get(13).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(13).Width = 96.0!
        Me.sprApprovalList_Sheet1.Columns.Get(14).AllowAutoFilter = True
        DateTimeCellType14.Calendar = CType(resources.GetObject("DateTimeCellType14.Calendar"), System.Globalization.Calendar)
        DateTimeCellType14.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType14.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType14.DateDefault = New Date(2009, 2, 23, 13, 44, 24, 0)
        DateTimeCellType14.TimeDefault = New Date(2009, 2, 23, 13, 44, 24, 0)
        Me.sprApprovalList_Sheet1.Columns.Get(14).CellType = DateTimeCellType14
        Me.sprApprovalList_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(14).Label = "Compensatory Off on Date"
        Me.sprApprovalList_Sheet1.Columns.Get(14).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(14).Width = 110.0!
        Me.sprApprovalList_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(15).CellType = TextCellType2
        Me.sprApprovalList_Sheet1.Columns.Get(15).Label = "Optional Holiday "
        Me.sprApprovalList_Sheet1.Columns.Get(15).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(15).Width = 72.0!
        TextCellType3.MaxLength = 5000
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprApprovalList_Sheet1.Columns.Get(16).CellType = TextCellType3
        Me.sprApprovalList_Sheet1.Columns.Get(16).Label = "Reason if any"
        Me.sprApprovalList_Sheet1.Columns.Get(16).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(16).Width = 145.0!
        Me.sprApprovalList_Sheet1.Columns.Get(17).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"Y"}
        Me.sprApprovalList_Sheet1.Columns.Get(17).CellType = ComboBoxCellType1
        Me.sprApprovalList_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprApprovalList_Sheet1.Columns.Get(17).Label = "Approve"
        Me.sprApprovalList_Sheet1.Columns.Get(17).Locked = False
        Me.sprApprovalList_Sheet1.Columns.Get(17).Width = 71.0!
        Me.sprApprovalList_Sheet1.Columns.Get(18).AllowAutoFilter = True
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprApprovalList_Sheet1.Columns.Get(18).CellType = TextCellType4
        Me.sprApprovalList_Sheet1.Columns.Get(18).Label = "Remark"
        Me.sprApprovalList_Sheet1.Columns.Get(18).Width = 103.0!
        Me.sprApprovalList_Sheet1.Columns.Get(19).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(19).Label = "Aproved By"
        Me.sprApprovalList_Sheet1.Columns.Get(19).Locked = True
        Me.sprApprovalList_Sheet1.Columns.Get(19).Width = 76.0!
        Me.sprApprovalList_Sheet1.Columns.Get(20).AllowAutoFilter = True
        Me.sprApprovalList_Sheet1.Columns.Get(20).Label = "Approve On"
        Me.sprApprovalList_Sheet1.Columns.Get(20).Locked = True
        Me.sprApprovalList_Sheet1.Columns.Get(20).Width = 82.0!
        Me.sprApprovalList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprApprovalList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprApprovalList_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprApprovalList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprApprovalList_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(1).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(2).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(3).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(4).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(5).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(7).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(8).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(9).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(10).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(11).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(12).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(13).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(14).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(15).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(16).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(17).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(18).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(19).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(20).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(21).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(22).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(23).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(24).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(25).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(26).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(27).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(28).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(29).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(30).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(31).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(32).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(33).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(34).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(35).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(36).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(37).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(38).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(39).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(40).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(41).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(42).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(43).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(44).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(45).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(46).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(47).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(48).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(49).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(50).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(51).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(52).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(53).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(54).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(55).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(56).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(57).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(58).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(59).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(60).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(61).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(62).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(63).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(64).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(65).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(66).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(67).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(68).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(69).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(70).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(71).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(72).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(73).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(74).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(75).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(76).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(77).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(78).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(79).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(80).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(81).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(82).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(83).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(84).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(85).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(86).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(87).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(88).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(89).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(90).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(91).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(92).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(93).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(94).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(95).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(96).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(97).Height = 23.0!
        Me.sprApprovalList_Sheet1.Rows.Get(98).Height = 23.0!
        Me.sprApprovalList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprApprovalList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprApprovalList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprApprovalList.SetViewportLeftColumn(0, 0, 3)
        'lblPeriod
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPeriod.Location = New System.Drawing.Point(421, 20)
        Me.lblPeriod.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(474, 17)
        Me.lblPeriod.TabIndex = 83
        Me.lblPeriod.Text = "Request Approval List for period from 01/03/2009 to 31/03/2009"
        'btnLeaveHistory
        Me.btnLeaveHistory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLeaveHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeaveHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeaveHistory.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnLeaveHistory.Location = New System.Drawing.Point(1223, 15)
        Me.btnLeaveHistory.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnLeaveHistory.Name = "btnLeaveHistory"
        Me.btnLeaveHistory.Size = New System.Drawing.Size(115, 32)
        Me.btnLeaveHistory.TabIndex = 84
        Me.btnLeaveHistory.Text = "Leave &History"
        Me.RequestToolTip.SetToolTip(Me.btnLeaveHistory, "Shows the Leave History of selected Employee\")
        Me.btnLeaveHistory.UseVisualStyleBackColor = True
        'btnCustomize
        Me.btnCustomize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCustomize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustomize.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCustomize.Location = New System.Drawing.Point(1069, 15)
        Me.btnCustomize.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCustomize.Name = "btnCustomize"
        Me.btnCustomize.Size = New System.Drawing.Size(151, 32)
        Me.btnCustomize.TabIndex = 85
        Me.btnCustomize.Text = "&Customise Table"
        Me.RequestToolTip.SetToolTip(Me.btnCustomize, "Clik here to customise following Request Structure .i.e. you can hide & unhide th" & _
                "e columns")
        Me.btnCustomize.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.mskToDate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboStatus)
        Me.GroupBox1.Controls.Add(Me.mskFromdate)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboMonth)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboBranch)
        Me.GroupBox1.Controls.Add(Me.cboDepartment)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 32)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1344, 46)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        'mskToDate
        Me.mskToDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskToDate.Location = New System.Drawing.Point(1196, 14)
        Me.mskToDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskToDate.Mask = "00/00/0000"
        Me.mskToDate.Name = "mskToDate"
        Me.mskToDate.Size = New System.Drawing.Size(93, 24)
        Me.mskToDate.TabIndex = 71
        Me.mskToDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RequestToolTip.SetToolTip(Me.mskToDate, "You can view the Approval List for a Particular Date Range Also.Give the Date and" & _
                " Press ""Enter""")
        Me.mskToDate.ValidatingType = GetType(Date)
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1160, 16)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 18)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "To"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(924, 16)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 18)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "Date Range From"
        'cboStatus
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"ALL", "Pending", "Approve", "Disapprove"})
        Me.cboStatus.Location = New System.Drawing.Point(785, 14)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(132, 25)
        Me.cboStatus.TabIndex = 81
        Me.RequestToolTip.SetToolTip(Me.cboStatus, "Filter Approval List by Status")
        'mskFromdate
        Me.mskFromdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFromdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFromdate.Location = New System.Drawing.Point(1064, 14)
        Me.mskFromdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskFromdate.Mask = "00/00/0000"
        Me.mskFromdate.Name = "mskFromdate"
        Me.mskFromdate.Size = New System.Drawing.Size(93, 24)
        Me.mskFromdate.TabIndex = 80
        Me.mskFromdate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RequestToolTip.SetToolTip(Me.mskFromdate, "You can view the Approval List for a Particular Date Range Also.Give the Date and" & _
                " Press ""Enter""")
        Me.mskFromdate.ValidatingType = GetType(Date)
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(723, 16)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 18)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "Status"
        'cboMonth
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboMonth.Location = New System.Drawing.Point(75, 14)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(95, 25)
        Me.cboMonth.TabIndex = 77
        Me.RequestToolTip.SetToolTip(Me.cboMonth, "Filter Approval List by Month")
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Month"
        'cboBranch
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 550
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(240, 14)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(188, 25)
        Me.cboBranch.TabIndex = 50
        Me.RequestToolTip.SetToolTip(Me.cboBranch, "Filter the Approval List by Branch")
        'cboDepartment
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(531, 14)
        Me.cboDepartment.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(184, 25)
        Me.cboDepartment.TabIndex = 52
        Me.RequestToolTip.SetToolTip(Me.cboDepartment, "Filter Approval List by Department")
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(433, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 18)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Department "
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(175, 16)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 18)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Branch"
        'Panel1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblReadOnly)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1355, 37)
        Me.Panel1.TabIndex = 74
        'lblReadOnly
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(1052, 6)
        Me.lblReadOnly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(99, 18)
        Me.lblReadOnly.TabIndex = 74
        Me.lblReadOnly.Text = "Request Type"
        Me.lblReadOnly.Visible = False
        'lblFY
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.ForeColor = System.Drawing.Color.Navy
        Me.lblFY.Location = New System.Drawing.Point(21, 6)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(121, 18)
        Me.lblFY.TabIndex = 73
        Me.lblFY.Text = "F.Y. 2008-2009"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(563, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 20)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Daily Request Approval"
        'frmRequestApproval
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1355, 890)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmRequestApproval"
        Me.Text = "Request Approval"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpSendMessage.ResumeLayout(False)
        Me.grpSendMessage.PerformLayout()
        Me.grpCustomize.ResumeLayout(False)
        CType(Me.sprCustomizeMonthlyRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomizeMonthlyRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprApprovalList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtRequest.ResumeLayout(False)
        CType(Me.sprApprovalList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
