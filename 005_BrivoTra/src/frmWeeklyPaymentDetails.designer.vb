Partial Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWeeklyPaymentDetails))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDeductorPayName = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboWeek = New System.Windows.Forms.ComboBox()
        Me.cboWorkingAT = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboPFStatus = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.sprAttaindenceReg = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyPaymentDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletePaymentDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprAttaindenceReg_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblDateFrom = New System.Windows.Forms.Label()
        Me.lblDateTo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblDeductorPayName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 51)
        Me.Panel1.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(810, 22)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(67, 24)
        Me.btnPrint.TabIndex = 110
        Me.btnPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Click here to save Attendance & Payment Details of Employees")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(946, 22)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 24)
        Me.btnClose.TabIndex = 109
        Me.btnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to exit from Weekly Attendance & Payment Details")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(878, 22)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(67, 24)
        Me.btnDelete.TabIndex = 108
        Me.btnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click here to delete Attendance & Payment Details for selected criteria.")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblFY.Location = New System.Drawing.Point(461, 30)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(94, 13)
        Me.lblFY.TabIndex = 0
        Me.lblFY.Text = "F.Y. 2008-2009"
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(742, 22)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 24)
        Me.btnSave.TabIndex = 107
        Me.btnSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save Attendance & Payment Details of Employees")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(428, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 18)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Weekly Payment Details"
        '
        'lblDeductorPayName
        '
        Me.lblDeductorPayName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorPayName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorPayName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorPayName.Location = New System.Drawing.Point(3, 28)
        Me.lblDeductorPayName.Name = "lblDeductorPayName"
        Me.lblDeductorPayName.Size = New System.Drawing.Size(448, 18)
        Me.lblDeductorPayName.TabIndex = 78
        Me.lblDeductorPayName.Text = "Deductor Name"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.cboWeek)
        Me.Panel3.Controls.Add(Me.cboWorkingAT)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.cboDepartment)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.cboPFStatus)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.cboClass)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cboMonth)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cboBranch)
        Me.Panel3.Location = New System.Drawing.Point(-1, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1016, 33)
        Me.Panel3.TabIndex = 120
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(112, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "Week"
        '
        'cboWeek
        '
        Me.cboWeek.BackColor = System.Drawing.Color.White
        Me.cboWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeek.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWeek.FormattingEnabled = True
        Me.cboWeek.Location = New System.Drawing.Point(157, 4)
        Me.cboWeek.Name = "cboWeek"
        Me.cboWeek.Size = New System.Drawing.Size(80, 21)
        Me.cboWeek.TabIndex = 133
        '
        'cboWorkingAT
        '
        Me.cboWorkingAT.BackColor = System.Drawing.Color.White
        Me.cboWorkingAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkingAT.DropDownWidth = 350
        Me.cboWorkingAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkingAT.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboWorkingAT.FormattingEnabled = True
        Me.cboWorkingAT.Location = New System.Drawing.Point(463, 4)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(93, 21)
        Me.cboWorkingAT.TabIndex = 130
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(384, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 15)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "Working At"
        '
        'cboDepartment
        '
        Me.cboDepartment.BackColor = System.Drawing.Color.White
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.DropDownWidth = 250
        Me.cboDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboDepartment.FormattingEnabled = True
        Me.cboDepartment.Location = New System.Drawing.Point(638, 4)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(93, 21)
        Me.cboDepartment.TabIndex = 126
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(556, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 15)
        Me.Label20.TabIndex = 125
        Me.Label20.Text = "Department"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(873, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 15)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "Status"
        '
        'cboPFStatus
        '
        Me.cboPFStatus.BackColor = System.Drawing.Color.White
        Me.cboPFStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPFStatus.DropDownWidth = 250
        Me.cboPFStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPFStatus.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPFStatus.FormattingEnabled = True
        Me.cboPFStatus.Items.AddRange(New Object() {"All", "PF Applicable Employees", "PF Not Applicable Employees", "ESIC Applicable Employees", "ESIC Not Applicable Employees", "Female Employees", "Male Employees"})
        Me.cboPFStatus.Location = New System.Drawing.Point(920, 4)
        Me.cboPFStatus.Name = "cboPFStatus"
        Me.cboPFStatus.Size = New System.Drawing.Size(93, 21)
        Me.cboPFStatus.TabIndex = 121
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(734, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 15)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Group"
        '
        'cboClass
        '
        Me.cboClass.BackColor = System.Drawing.Color.White
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClass.DropDownWidth = 150
        Me.cboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClass.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(780, 4)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(93, 21)
        Me.cboClass.TabIndex = 97
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(48, 4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(62, 21)
        Me.cboMonth.TabIndex = 95
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(239, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.BackColor = System.Drawing.Color.White
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(291, 4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(93, 21)
        Me.cboBranch.TabIndex = 96
        '
        'sprAttaindenceReg
        '
        Me.sprAttaindenceReg.About = "3.0.2004.2005"
        Me.sprAttaindenceReg.AccessibleDescription = "sprAttaindenceReg, Sheet1, Row 0, Column 0, "
        Me.sprAttaindenceReg.BackColor = System.Drawing.Color.Transparent
        Me.sprAttaindenceReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAttaindenceReg.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprAttaindenceReg.EditModeReplace = True
        Me.sprAttaindenceReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAttaindenceReg.Location = New System.Drawing.Point(0, 108)
        Me.sprAttaindenceReg.Name = "sprAttaindenceReg"
        Me.sprAttaindenceReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAttaindenceReg.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAttaindenceReg_Sheet1})
        Me.sprAttaindenceReg.Size = New System.Drawing.Size(1016, 492)
        Me.sprAttaindenceReg.TabIndex = 121
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAttaindenceReg.TextTipAppearance = TipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprAttaindenceReg, "Employeewise Weekly Attendance & Payment Details.Right Click to Print,Export Week" & _
        "ly payment Details.")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyPaymentDetailsToolStripMenuItem, Me.DeletePaymentDetailsToolStripMenuItem, Me.PrintSheetToolStripMenuItem, Me.ExportSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(252, 92)
        '
        'ModifyPaymentDetailsToolStripMenuItem
        '
        Me.ModifyPaymentDetailsToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyPaymentDetailsToolStripMenuItem.Name = "ModifyPaymentDetailsToolStripMenuItem"
        Me.ModifyPaymentDetailsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ModifyPaymentDetailsToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ModifyPaymentDetailsToolStripMenuItem.Text = "Modify Payment Details"
        '
        'DeletePaymentDetailsToolStripMenuItem
        '
        Me.DeletePaymentDetailsToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeletePaymentDetailsToolStripMenuItem.Name = "DeletePaymentDetailsToolStripMenuItem"
        Me.DeletePaymentDetailsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.DeletePaymentDetailsToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.DeletePaymentDetailsToolStripMenuItem.Text = "Delete Payment Details"
        '
        'PrintSheetToolStripMenuItem
        '
        Me.PrintSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintSheetToolStripMenuItem.Name = "PrintSheetToolStripMenuItem"
        Me.PrintSheetToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.PrintSheetToolStripMenuItem.Text = "Print Sheet"
        '
        'ExportSheetToolStripMenuItem
        '
        Me.ExportSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportSheetToolStripMenuItem.Name = "ExportSheetToolStripMenuItem"
        Me.ExportSheetToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ExportSheetToolStripMenuItem.Text = "Export Sheet"
        '
        'sprAttaindenceReg_Sheet1
        '
        Me.sprAttaindenceReg_Sheet1.Reset()
        Me.sprAttaindenceReg_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAttaindenceReg_Sheet1.ColumnCount = 9
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.RowCount = 2
        Me.sprAttaindenceReg_Sheet1.RowCount = 20
        Me.sprAttaindenceReg_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Gainsboro, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employee No."
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Emp. Code"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total Working Days"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Present Days"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "No. of Shift Worked"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Unpaid Leaves"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Extra Days (if any)"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Overtime Hr(s)"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Rows.Get(1).Height = 24.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Visible = False
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Width = 51.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Width = 72.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Width = 141.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(3).Width = 92.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.sprAttaindenceReg_Sheet1.Columns.Get(4).Width = 69.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).CellType = NumberCellType3
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).Visible = False
        Me.sprAttaindenceReg_Sheet1.Columns.Get(5).Width = 58.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).CellType = NumberCellType4
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(6).Width = 61.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).CellType = NumberCellType5
        Me.sprAttaindenceReg_Sheet1.Columns.Get(7).Width = 73.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MinimumValue = 0.0R
        Me.sprAttaindenceReg_Sheet1.Columns.Get(8).CellType = NumberCellType6
        Me.sprAttaindenceReg_Sheet1.Columns.Get(8).Width = 64.0!
        Me.sprAttaindenceReg_Sheet1.FrozenColumnCount = 7
        Me.sprAttaindenceReg_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.RowHeader.AutoTextIndex = 0
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprAttaindenceReg_Sheet1.SheetCornerStyleName = "Emp ID"
        Me.sprAttaindenceReg_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAttaindenceReg.SetViewportLeftColumn(0, 0, 7)
        Me.sprAttaindenceReg.SetActiveViewport(0, 0, -1)
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDateFrom.Location = New System.Drawing.Point(455, 3)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(130, 15)
        Me.lblDateFrom.TabIndex = 134
        Me.lblDateFrom.Text = "01-Mar-2009 , Mon"
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.BackColor = System.Drawing.Color.Transparent
        Me.lblDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDateTo.Location = New System.Drawing.Point(597, 3)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(119, 15)
        Me.lblDateTo.TabIndex = 135
        Me.lblDateTo.Text = "7-Mar-2009 , Sun"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.lblDateTo)
        Me.Panel2.Controls.Add(Me.lblDateFrom)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(0, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 623)
        Me.Panel2.TabIndex = 136
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(309, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 15)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "Payment Details From                                 to"
        '
        'frmWeeklyPaymentDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.sprAttaindenceReg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWeeklyPaymentDetails"
        Me.Text = "Weekly Payment Details"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
