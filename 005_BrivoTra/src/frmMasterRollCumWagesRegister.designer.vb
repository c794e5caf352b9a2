Partial Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance16 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType73 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType74 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType75 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType76 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType77 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType78 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType79 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType80 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType81 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType82 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType83 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType84 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType85 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType86 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType87 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType88 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType89 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType90 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType91 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType92 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType93 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType94 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType95 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType96 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType97 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType98 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType99 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType100 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType101 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType102 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance18 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterRollCumWagesRegister))
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSaveSetting = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkSalarySheet = New System.Windows.Forms.CheckBox()
        Me.chkAttendSheet = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprMasterCumWagReg = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintFitToPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnhideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDefaultSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshF5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprMasterCumWagReg_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpSalarySheet = New FarPoint.Win.Spread.FpSpread()
        Me.fpSalarySheet_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.sprColumnList = New FarPoint.Win.Spread.FpSpread()
        Me.sprColumnList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprMasterCumWagReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprMasterCumWagReg_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSalarySheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSalarySheet_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnSaveSetting)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkSalarySheet)
        Me.Panel1.Controls.Add(Me.chkAttendSheet)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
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
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 125)
        Me.Panel1.TabIndex = 0
        '
        'btnSaveSetting
        '
        Me.btnSaveSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSetting.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveSetting.Location = New System.Drawing.Point(878, 21)
        Me.btnSaveSetting.Name = "btnSaveSetting"
        Me.btnSaveSetting.Size = New System.Drawing.Size(81, 22)
        Me.btnSaveSetting.TabIndex = 197
        Me.btnSaveSetting.Text = "&Save Settings"
        Me.btnSaveSetting.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(807, 21)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(61, 22)
        Me.btnDelete.TabIndex = 196
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(444, 102)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(114, 13)
        Me.lblStatus.TabIndex = 195
        Me.lblStatus.Text = "Load from Saved Data"
        Me.lblStatus.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(726, 21)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(73, 22)
        Me.btnSave.TabIndex = 194
        Me.btnSave.Text = "&Save Data"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkSalarySheet
        '
        Me.chkSalarySheet.AutoSize = True
        Me.chkSalarySheet.BackColor = System.Drawing.Color.Transparent
        Me.chkSalarySheet.Location = New System.Drawing.Point(851, 97)
        Me.chkSalarySheet.Name = "chkSalarySheet"
        Me.chkSalarySheet.Size = New System.Drawing.Size(86, 17)
        Me.chkSalarySheet.TabIndex = 193
        Me.chkSalarySheet.Text = "Salary Sheet"
        Me.chkSalarySheet.UseVisualStyleBackColor = False
        '
        'chkAttendSheet
        '
        Me.chkAttendSheet.AutoSize = True
        Me.chkAttendSheet.BackColor = System.Drawing.Color.Transparent
        Me.chkAttendSheet.Location = New System.Drawing.Point(851, 75)
        Me.chkAttendSheet.Name = "chkAttendSheet"
        Me.chkAttendSheet.Size = New System.Drawing.Size(112, 17)
        Me.chkAttendSheet.TabIndex = 192
        Me.chkAttendSheet.Text = "Attendance Sheet"
        Me.chkAttendSheet.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(450, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 16)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "[See Rul 27(I)]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(471, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 190
        Me.Label2.Text = "Form II"
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(182, 100)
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
        Me.lblTo.Location = New System.Drawing.Point(151, 103)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(21, 15)
        Me.lblTo.TabIndex = 189
        Me.lblTo.Text = "To"
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(52, 100)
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
        Me.lblFrom.Location = New System.Drawing.Point(5, 103)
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
        Me.cboWorkingAT.Location = New System.Drawing.Point(438, 71)
        Me.cboWorkingAT.Name = "cboWorkingAT"
        Me.cboWorkingAT.Size = New System.Drawing.Size(73, 21)
        Me.cboWorkingAT.TabIndex = 177
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(364, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 15)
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
        Me.cboDepartment.Location = New System.Drawing.Point(595, 71)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(81, 21)
        Me.cboDepartment.TabIndex = 178
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(514, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 15)
        Me.Label20.TabIndex = 186
        Me.Label20.Text = "Department"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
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
        Me.cboFinancialYear.Location = New System.Drawing.Point(39, 70)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 174
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(678, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 15)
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
        Me.cboClass.Location = New System.Drawing.Point(723, 71)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(87, 21)
        Me.cboClass.TabIndex = 179
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(128, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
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
        Me.cboMonth.Location = New System.Drawing.Point(175, 71)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(56, 21)
        Me.cboMonth.TabIndex = 175
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(234, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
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
        Me.cboBranch.Location = New System.Drawing.Point(286, 71)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(72, 21)
        Me.cboBranch.TabIndex = 176
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(377, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 18)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Master Roll Cum Wages Register"
        '
        'sprMasterCumWagReg
        '
        Me.sprMasterCumWagReg.About = "3.0.2004.2005"
        Me.sprMasterCumWagReg.AccessibleDescription = "sprMasterCumWagReg, Sheet1, Row 0, Column 0, "
        Me.sprMasterCumWagReg.BackColor = System.Drawing.SystemColors.Control
        Me.sprMasterCumWagReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMasterCumWagReg.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprMasterCumWagReg.EditModeReplace = True
        Me.sprMasterCumWagReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg.Location = New System.Drawing.Point(0, 125)
        Me.sprMasterCumWagReg.Name = "sprMasterCumWagReg"
        Me.sprMasterCumWagReg.Padding = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.sprMasterCumWagReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMasterCumWagReg.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMasterCumWagReg_Sheet1})
        Me.sprMasterCumWagReg.Size = New System.Drawing.Size(924, 628)
        Me.sprMasterCumWagReg.TabIndex = 9
        TipAppearance16.BackColor = System.Drawing.SystemColors.Info
        TipAppearance16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMasterCumWagReg.TextTipAppearance = TipAppearance16
        Me.sprMasterCumWagReg.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ExportToolStripMenuItem, Me.PrintFitToPageToolStripMenuItem, Me.HideToolStripMenuItem, Me.UnhideToolStripMenuItem, Me.RestoreDefaultSettingToolStripMenuItem, Me.RefreshF5ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 158)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ExportToolStripMenuItem.Text = "Export To Excel"
        '
        'PrintFitToPageToolStripMenuItem
        '
        Me.PrintFitToPageToolStripMenuItem.Name = "PrintFitToPageToolStripMenuItem"
        Me.PrintFitToPageToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PrintFitToPageToolStripMenuItem.Text = "Print Fit to page"
        Me.PrintFitToPageToolStripMenuItem.Visible = False
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HideToolStripMenuItem.Text = "Hide"
        Me.HideToolStripMenuItem.Visible = False
        '
        'UnhideToolStripMenuItem
        '
        Me.UnhideToolStripMenuItem.Name = "UnhideToolStripMenuItem"
        Me.UnhideToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.UnhideToolStripMenuItem.Text = "Unhide All"
        Me.UnhideToolStripMenuItem.Visible = False
        '
        'RestoreDefaultSettingToolStripMenuItem
        '
        Me.RestoreDefaultSettingToolStripMenuItem.Name = "RestoreDefaultSettingToolStripMenuItem"
        Me.RestoreDefaultSettingToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RestoreDefaultSettingToolStripMenuItem.Text = "Restore Default Settings"
        '
        'RefreshF5ToolStripMenuItem
        '
        Me.RefreshF5ToolStripMenuItem.Name = "RefreshF5ToolStripMenuItem"
        Me.RefreshF5ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RefreshF5ToolStripMenuItem.Text = "Refresh  F5"
        Me.RefreshF5ToolStripMenuItem.Visible = False
        '
        'sprMasterCumWagReg_Sheet1
        '
        Me.sprMasterCumWagReg_Sheet1.Reset()
        Me.sprMasterCumWagReg_Sheet1.SheetName = "Sheet1"
        Me.sprMasterCumWagReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMasterCumWagReg_Sheet1.ColumnCount = 41
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.RowCount = 11
        Me.sprMasterCumWagReg_Sheet1.RowCount = 50
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).CellType = TextCellType7
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 2
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of the Establishment"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 3).CellType = TextCellType8
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 37
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 1).CellType = TextCellType9
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 1).ColumnSpan = 2
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "For the Month & Year"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 3).CellType = TextCellType10
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 3).ColumnSpan = 37
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        TextCellType11.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 1).CellType = TextCellType11
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 1).RowSpan = 9
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "Full Name of the Employee"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType12.Multiline = True
        TextCellType12.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 2).CellType = TextCellType12
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 2).RowSpan = 9
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "Age & Sex"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType13.Multiline = True
        TextCellType13.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 3).CellType = TextCellType13
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 3).RowSpan = 9
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "Nature of Work & Designation"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType14.Multiline = True
        TextCellType14.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 4).CellType = TextCellType14
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 4).RowSpan = 9
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Date of entry in to Service"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType15.Multiline = True
        TextCellType15.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).CellType = TextCellType15
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).ColumnSpan = 2
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).RowSpan = 8
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "Working Hours"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType16.Multiline = True
        TextCellType16.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).CellType = TextCellType16
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).ColumnSpan = 2
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).RowSpan = 8
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "Interval for rest or meal"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).CellType = TextCellType17
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).ColumnSpan = 31
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).RowSpan = 8
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "Hours Worked on"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 9).Value = "1"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 10).Value = "2"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 11).Value = "3"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 12).Value = "4"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 13).Value = "5"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 14).Value = "6"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 15).Value = "7"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 16).Value = "8"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 17).Value = "9"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 18).Value = "10"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 19).Value = "11"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 20).Value = "12"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 21).Value = "13"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 22).Value = "14"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 23).Value = "15"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 24).Value = "16"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 25).Value = "17"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 26).Value = "18"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 27).Value = "19"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 28).Value = "20"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 29).Value = "21"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 30).Value = "22"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 31).Value = "23"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 32).Value = "24"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 33).Value = "25"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 34).Value = "26"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 35).Value = "27"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 36).Value = "28"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 37).Value = "29"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 38).Value = "30"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(8, 39).Value = "31"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 0).CellType = TextCellType18
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 0).Value = "EmpID"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 1).Value = "A"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 2).Value = "B"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 3).Value = "C"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 4).Value = "D"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 5).CellType = TextCellType19
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 5).Value = "From"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 6).Value = "To"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 7).CellType = TextCellType20
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 7).Value = "From"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 8).CellType = TextCellType21
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 8).Value = "To"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 9).Value = "1"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 10).Value = "2"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 11).Value = "3"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 12).Value = "4"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 13).Value = "5"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 14).Value = "6"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 15).Value = "7"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 16).Value = "8"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 17).Value = "9"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 18).Value = "10"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 19).Value = "11"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 20).Value = "12"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 21).Value = "13"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 22).Value = "14"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 23).Value = "15"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 24).Value = "16"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 25).Value = "17"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 26).Value = "18"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 27).Value = "19"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 28).Value = "20"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 29).Value = "21"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 30).Value = "22"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 31).Value = "23"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 32).Value = "24"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 33).Value = "25"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 34).Value = "26"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 35).Value = "27"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 36).Value = "28"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 37).Value = "29"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 38).Value = "30"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 39).Value = "31"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Cells.Get(10, 40).Value = "SrNo"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Rows.Get(0).Height = 1.0!
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Rows.Get(1).Height = 1.0!
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Rows.Get(3).Height = 19.0!
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.Rows.Get(4).Height = 21.0!
        Me.sprMasterCumWagReg_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(0).Label = "EmpID"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(0).Visible = False
        TextCellType22.Multiline = True
        TextCellType22.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(1).CellType = TextCellType22
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(1).Label = "A"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(1).Width = 152.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(2).CellType = TextCellType23
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(2).Label = "B"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(2).Width = 46.0!
        TextCellType24.Multiline = True
        TextCellType24.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(3).CellType = TextCellType24
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(3).Label = "C"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(3).Width = 78.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(4).CellType = TextCellType25
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(4).Label = "D"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(4).Width = 65.0!
        TextCellType26.Multiline = True
        TextCellType26.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(5).CellType = TextCellType26
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(5).Label = "From"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(5).Width = 36.0!
        TextCellType27.Multiline = True
        TextCellType27.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(6).CellType = TextCellType27
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(6).Label = "To"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(6).Width = 36.0!
        TextCellType28.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(7).CellType = TextCellType28
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(7).Label = "From"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(7).Width = 37.0!
        TextCellType29.WordWrap = True
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(8).CellType = TextCellType29
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(8).Label = "To"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(8).Width = 36.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(9).CellType = TextCellType30
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(9).Label = "1"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(9).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(10).CellType = TextCellType31
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(10).Label = "2"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(10).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(11).CellType = TextCellType32
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(11).Label = "3"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(11).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(12).CellType = TextCellType33
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(12).Label = "4"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(12).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(13).CellType = TextCellType34
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(13).Label = "5"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(13).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(14).CellType = TextCellType35
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(14).Label = "6"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(14).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(15).CellType = TextCellType36
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(15).Label = "7"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(15).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(16).CellType = TextCellType37
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(16).Label = "8"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(16).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(17).CellType = TextCellType38
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(17).Label = "9"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(17).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(18).CellType = TextCellType39
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(18).Label = "10"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(18).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(19).CellType = TextCellType40
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(19).Label = "11"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(19).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(20).CellType = TextCellType41
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(20).Label = "12"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(20).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(21).CellType = TextCellType42
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(21).Label = "13"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(21).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(22).CellType = TextCellType43
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(22).Label = "14"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(22).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(23).CellType = TextCellType44
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(23).Label = "15"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(23).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(24).CellType = TextCellType45
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(24).Label = "16"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(24).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(25).CellType = TextCellType46
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(25).Label = "17"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(25).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(26).CellType = TextCellType47
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(26).Label = "18"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(26).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(27).CellType = TextCellType48
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(27).Label = "19"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(27).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(28).CellType = TextCellType49
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(28).Label = "20"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(28).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(29).CellType = TextCellType50
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(29).Label = "21"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(29).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(30).CellType = TextCellType51
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(30).Label = "22"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(30).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(31).CellType = TextCellType52
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(31).Label = "23"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(31).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(32).CellType = TextCellType53
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(32).Label = "24"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(32).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(33).CellType = TextCellType54
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(33).Label = "25"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(33).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(34).CellType = TextCellType55
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(34).Label = "26"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(34).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(35).CellType = TextCellType56
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(35).Label = "27"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(35).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(36).CellType = TextCellType57
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(36).Label = "28"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(36).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(37).CellType = TextCellType58
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(37).Label = "29"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(37).Visible = False
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(37).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(38).CellType = TextCellType59
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(38).Label = "30"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(38).Visible = False
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(38).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(39).CellType = TextCellType60
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(39).Label = "31"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(39).Visible = False
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(39).Width = 21.0!
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(40).Label = "SrNo"
        Me.sprMasterCumWagReg_Sheet1.Columns.Get(40).Visible = False
        Me.sprMasterCumWagReg_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMasterCumWagReg_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMasterCumWagReg_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMasterCumWagReg_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprMasterCumWagReg_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMasterCumWagReg_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMasterCumWagReg_Sheet1.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.Rows.Default.Height = 70.0!
        Me.sprMasterCumWagReg_Sheet1.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprMasterCumWagReg_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMasterCumWagReg_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.sprMasterCumWagReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprMasterCumWagReg.SetViewportLeftColumn(0, 0, 1)
        '
        'fpSalarySheet
        '
        Me.fpSalarySheet.About = "3.0.2004.2005"
        Me.fpSalarySheet.AccessibleDescription = "fpSalarySheet, Sheet1, Row 0, Column 0, "
        Me.fpSalarySheet.BackColor = System.Drawing.SystemColors.Control
        Me.fpSalarySheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fpSalarySheet.ContextMenuStrip = Me.ContextMenuStrip1
        Me.fpSalarySheet.EditModeReplace = True
        Me.fpSalarySheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet.Location = New System.Drawing.Point(0, 125)
        Me.fpSalarySheet.Name = "fpSalarySheet"
        Me.fpSalarySheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpSalarySheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSalarySheet_Sheet1})
        Me.fpSalarySheet.Size = New System.Drawing.Size(924, 628)
        Me.fpSalarySheet.TabIndex = 10
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpSalarySheet.TextTipAppearance = TipAppearance17
        Me.fpSalarySheet.Visible = False
        '
        'fpSalarySheet_Sheet1
        '
        Me.fpSalarySheet_Sheet1.Reset()
        Me.fpSalarySheet_Sheet1.SheetName = "Sheet1"
        Me.fpSalarySheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpSalarySheet_Sheet1.ColumnCount = 31
        Me.fpSalarySheet_Sheet1.ColumnHeader.RowCount = 11
        Me.fpSalarySheet_Sheet1.RowCount = 50
        Me.fpSalarySheet_Sheet1.Cells.Get(3, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).CellType = TextCellType61
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of Employer"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType62
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 14
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "19471"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 19).CellType = TextCellType63
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 19).ColumnSpan = 11
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Ist Shift :-8.00 am to 4.30 pm (with interval of 12.00 noon to 12.30 pm)"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 20).CellType = TextCellType64
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 25).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(0, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 1).CellType = TextCellType65
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 1).ColumnSpan = 4
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Address"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 5).CellType = TextCellType66
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 5).ColumnSpan = 14
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).CellType = TextCellType67
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).ColumnSpan = 11
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "IInd Shift :- 4.30 pm to 1.00 am ( with interval of 8.30 pm to 9.00pm)"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 20).CellType = TextCellType68
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 21).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 22).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 23).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 24).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(1, 27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType69.Multiline = True
        TextCellType69.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 1).CellType = TextCellType69
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 1).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "Total Days Worked"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType70.Multiline = True
        TextCellType70.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 2).CellType = TextCellType70
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 2).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "Mininum Rates of Wages " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Payable"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType71.Multiline = True
        TextCellType71.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 3).CellType = TextCellType71
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 3).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "Actual Rate of Wages Payable"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType72.Multiline = True
        TextCellType72.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 4).CellType = TextCellType72
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 4).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Allowances Payable"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType73.Multiline = True
        TextCellType73.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 5).CellType = TextCellType73
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 5).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "TOTAL"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType74.Multiline = True
        TextCellType74.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 6).CellType = TextCellType74
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 6).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "Total Production in Piece Rate"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType75.Multiline = True
        TextCellType75.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 7).CellType = TextCellType75
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 7).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "Total Overrtime Hours Worked"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType76.Multiline = True
        TextCellType76.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 8).CellType = TextCellType76
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 8).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "Normal Earnings"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType77.Multiline = True
        TextCellType77.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 9).CellType = TextCellType77
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 9).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "Allownaces Earnings"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 10).CellType = TextCellType78
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 10).ColumnSpan = 6
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "Allowances"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType79.Multiline = True
        TextCellType79.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 16).CellType = TextCellType79
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 16).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "Total Pay including Allowances"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType80.Multiline = True
        TextCellType80.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 17).CellType = TextCellType80
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 17).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "Overtime Earnings"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType81.Multiline = True
        TextCellType81.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 18).CellType = TextCellType81
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 18).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 18).Value = "Gross Wages Payable"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 19).CellType = TextCellType82
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 19).ColumnSpan = 6
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 19).Value = "Deduction"
        TextCellType83.Multiline = True
        TextCellType83.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 25).CellType = TextCellType83
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 25).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 25).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 25).Value = "Net Wages Paid"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType84.Multiline = True
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 26).CellType = TextCellType84
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 26).ColumnSpan = 2
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 26).Value = "With"
        TextCellType85.Multiline = True
        TextCellType85.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 28).CellType = TextCellType85
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 28).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 28).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 28).Value = "Date of Payment of Wages"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType86.Multiline = True
        TextCellType86.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 29).CellType = TextCellType86
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 29).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 29).RowSpan = 9
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 29).Value = "Signature or Thumb impression " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of Employee"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(2, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType87.Multiline = True
        TextCellType87.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 10).CellType = TextCellType87
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 10).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 10).Value = "House Rent Allowance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType88.Multiline = True
        TextCellType88.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 11).CellType = TextCellType88
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 11).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 11).Value = "Conveyance Allowance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType89.Multiline = True
        TextCellType89.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 12).CellType = TextCellType89
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 12).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 12).Value = "Medical Allowance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType90.Multiline = True
        TextCellType90.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 13).CellType = TextCellType90
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 13).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 13).Value = "Education Allowance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType91.Multiline = True
        TextCellType91.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 14).CellType = TextCellType91
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 14).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 14).Value = "Personal Allowance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType92.Multiline = True
        TextCellType92.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 15).CellType = TextCellType92
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 15).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 15).Value = "Total Allowances"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType93.Multiline = True
        TextCellType93.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 19).CellType = TextCellType93
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 19).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 19).Value = "Advance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType94.Multiline = True
        TextCellType94.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 20).CellType = TextCellType94
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 20).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 20).Value = "Employee's Contribution to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Provident Fund"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType95.Multiline = True
        TextCellType95.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 21).CellType = TextCellType95
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 21).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 21).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 21).Value = "Employee's Contribution to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ESIC Fund"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType96.Multiline = True
        TextCellType96.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 22).CellType = TextCellType96
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 22).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 22).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 22).Value = "Profession Tax"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType97.Multiline = True
        TextCellType97.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 23).CellType = TextCellType97
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 23).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 23).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 23).Value = "Other Deductions of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "permissible nature"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType98.Multiline = True
        TextCellType98.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 24).CellType = TextCellType98
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 24).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 24).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 24).Value = "Total Deductions"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType99.Multiline = True
        TextCellType99.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 26).CellType = TextCellType99
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 26).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 26).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 26).Value = "Previous Balance"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType100.Multiline = True
        TextCellType100.TextOrientation = FarPoint.Win.TextOrientation.TextRotateUp
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 27).CellType = TextCellType100
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 27).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 27).RowSpan = 8
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 27).Value = "Accumulated further enjoyed and/or refused"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(3, 27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 0).CellType = TextCellType101
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 0).Value = "EmpID"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 1).Value = "A"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 2).Value = "B"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 3).Value = "C"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 4).Value = "D"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 5).Value = "E"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 6).Value = "F"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 7).Value = "G"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 8).Value = "H"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 9).Value = "I"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 10).Value = "J"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 11).Value = "K"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 12).Value = "L"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 13).Value = "M"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 14).Value = "N"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 15).Value = "O"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 16).Value = "P"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 17).Value = "P"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 18).Value = "Q"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 19).Value = "R"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 20).Value = "S"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 21).Value = "T"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 22).Value = "U"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 23).Value = "V"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 24).Value = "W"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 25).Value = "X"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 26).Value = "Y"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 27).Value = "Z"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 28).Value = "AA"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 29).Value = "BB"
        Me.fpSalarySheet_Sheet1.ColumnHeader.Cells.Get(10, 30).Value = "SrNo"
        Me.fpSalarySheet_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpSalarySheet_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpSalarySheet_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlText)
        Me.fpSalarySheet_Sheet1.ColumnHeader.Rows.Get(0).Height = 1.0!
        Me.fpSalarySheet_Sheet1.ColumnHeader.Rows.Get(1).Height = 1.0!
        Me.fpSalarySheet_Sheet1.ColumnHeader.Rows.Get(4).Height = 21.0!
        Me.fpSalarySheet_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.Columns.Get(0).Label = "EmpID"
        Me.fpSalarySheet_Sheet1.Columns.Get(0).Visible = False
        Me.fpSalarySheet_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpSalarySheet_Sheet1.Columns.Get(1).Label = "A"
        Me.fpSalarySheet_Sheet1.Columns.Get(1).Width = 29.0!
        TextCellType102.Multiline = True
        TextCellType102.WordWrap = True
        Me.fpSalarySheet_Sheet1.Columns.Get(2).CellType = TextCellType102
        Me.fpSalarySheet_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(2).Label = "B"
        Me.fpSalarySheet_Sheet1.Columns.Get(2).Width = 42.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(3).Label = "C"
        Me.fpSalarySheet_Sheet1.Columns.Get(3).Width = 44.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(4).Label = "D"
        Me.fpSalarySheet_Sheet1.Columns.Get(4).Width = 46.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(5).Label = "E"
        Me.fpSalarySheet_Sheet1.Columns.Get(5).Width = 50.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(6).Label = "F"
        Me.fpSalarySheet_Sheet1.Columns.Get(6).Width = 23.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(7).Label = "G"
        Me.fpSalarySheet_Sheet1.Columns.Get(7).Width = 22.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(8).Label = "H"
        Me.fpSalarySheet_Sheet1.Columns.Get(8).Width = 48.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(9).Label = "I"
        Me.fpSalarySheet_Sheet1.Columns.Get(9).Width = 43.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(10).Label = "J"
        Me.fpSalarySheet_Sheet1.Columns.Get(10).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(11).Label = "K"
        Me.fpSalarySheet_Sheet1.Columns.Get(11).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(12).Label = "L"
        Me.fpSalarySheet_Sheet1.Columns.Get(12).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(13).Label = "M"
        Me.fpSalarySheet_Sheet1.Columns.Get(13).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(14).Label = "N"
        Me.fpSalarySheet_Sheet1.Columns.Get(14).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(15).Label = "O"
        Me.fpSalarySheet_Sheet1.Columns.Get(15).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(16).Label = "P"
        Me.fpSalarySheet_Sheet1.Columns.Get(16).Width = 48.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(17).Label = "P"
        Me.fpSalarySheet_Sheet1.Columns.Get(17).Width = 26.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(18).Label = "Q"
        Me.fpSalarySheet_Sheet1.Columns.Get(18).Width = 50.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(19).Label = "R"
        Me.fpSalarySheet_Sheet1.Columns.Get(19).Width = 36.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(20).Label = "S"
        Me.fpSalarySheet_Sheet1.Columns.Get(20).Width = 32.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(21).Label = "T"
        Me.fpSalarySheet_Sheet1.Columns.Get(21).Width = 32.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(22).Label = "U"
        Me.fpSalarySheet_Sheet1.Columns.Get(22).Width = 30.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(23).Label = "V"
        Me.fpSalarySheet_Sheet1.Columns.Get(23).Width = 32.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(24).Label = "W"
        Me.fpSalarySheet_Sheet1.Columns.Get(24).Width = 46.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(25).Label = "X"
        Me.fpSalarySheet_Sheet1.Columns.Get(25).Width = 47.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(26).Label = "Y"
        Me.fpSalarySheet_Sheet1.Columns.Get(26).Width = 38.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpSalarySheet_Sheet1.Columns.Get(27).Label = "Z"
        Me.fpSalarySheet_Sheet1.Columns.Get(27).Width = 22.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.fpSalarySheet_Sheet1.Columns.Get(28).Label = "AA"
        Me.fpSalarySheet_Sheet1.Columns.Get(28).Width = 48.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(29).Label = "BB"
        Me.fpSalarySheet_Sheet1.Columns.Get(29).Width = 76.0!
        Me.fpSalarySheet_Sheet1.Columns.Get(30).Label = "SrNo"
        Me.fpSalarySheet_Sheet1.Columns.Get(30).Visible = False
        Me.fpSalarySheet_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.fpSalarySheet_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpSalarySheet_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.fpSalarySheet_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.fpSalarySheet_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpSalarySheet_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpSalarySheet_Sheet1.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.Rows.Default.Height = 70.0!
        Me.fpSalarySheet_Sheet1.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpSalarySheet_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpSalarySheet_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black, System.Drawing.SystemColors.ControlLightLight, System.Drawing.Color.Black)
        Me.fpSalarySheet_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.fpSalarySheet.SetViewportLeftColumn(0, 0, 1)
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'sprColumnList
        '
        Me.sprColumnList.About = "3.0.2004.2005"
        Me.sprColumnList.AccessibleDescription = "sprColumnList, Sheet1, Row 0, Column 0, "
        Me.sprColumnList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprColumnList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprColumnList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprColumnList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprColumnList.Location = New System.Drawing.Point(286, 131)
        Me.sprColumnList.Name = "sprColumnList"
        Me.sprColumnList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprColumnList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprColumnList_Sheet1})
        Me.sprColumnList.Size = New System.Drawing.Size(658, 490)
        Me.sprColumnList.TabIndex = 198
        TipAppearance18.BackColor = System.Drawing.SystemColors.Info
        TipAppearance18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprColumnList.TextTipAppearance = TipAppearance18
        Me.sprColumnList.Visible = False
        '
        'sprColumnList_Sheet1
        '
        Me.sprColumnList_Sheet1.Reset()
        Me.sprColumnList_Sheet1.SheetName = "Sheet1"
        Me.sprColumnList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprColumnList_Sheet1.ColumnCount = 5
        Me.sprColumnList_Sheet1.RowCount = 30
        Me.sprColumnList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Column Name"
        Me.sprColumnList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Visibility  Value"
        Me.sprColumnList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Column Width"
        Me.sprColumnList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Sort On"
        Me.sprColumnList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Sorting Sequence"
        Me.sprColumnList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprColumnList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprColumnList_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprColumnList_Sheet1.Columns.Get(0).Label = "Column Name"
        Me.sprColumnList_Sheet1.Columns.Get(0).Locked = True
        Me.sprColumnList_Sheet1.Columns.Get(0).Width = 240.0!
        CheckBoxCellType4.Picture.[True] = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprColumnList_Sheet1.Columns.Get(1).CellType = CheckBoxCellType4
        Me.sprColumnList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprColumnList_Sheet1.Columns.Get(1).Label = "Visibility  Value"
        Me.sprColumnList_Sheet1.Columns.Get(1).Width = 89.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 10000000.0R
        NumberCellType4.MinimumValue = -10000000.0R
        Me.sprColumnList_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.sprColumnList_Sheet1.Columns.Get(2).Label = "Column Width"
        Me.sprColumnList_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprColumnList_Sheet1.Columns.Get(3).CellType = CheckBoxCellType5
        Me.sprColumnList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprColumnList_Sheet1.Columns.Get(3).Label = "Sort On"
        Me.sprColumnList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprColumnList_Sheet1.Columns.Get(4).Label = "Sorting Sequence"
        Me.sprColumnList_Sheet1.Columns.Get(4).Width = 116.0!
        Me.sprColumnList_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprColumnList_Sheet1.PrintInfo.Footer = ""
        Me.sprColumnList_Sheet1.PrintInfo.Header = ""
        Me.sprColumnList_Sheet1.PrintInfo.JobName = ""
        Me.sprColumnList_Sheet1.PrintInfo.Printer = ""
        Me.sprColumnList_Sheet1.PrintInfo.UseSmartPrint = True
        Me.sprColumnList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprColumnList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprColumnList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprColumnList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprColumnList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprColumnList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmMasterRollCumWagesRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.fpSalarySheet)
        Me.Controls.Add(Me.sprMasterCumWagReg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.sprColumnList)
        Me.Name = "frmMasterRollCumWagesRegister"
        Me.Text = "Master Roll Cum Wages Register"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprMasterCumWagReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprMasterCumWagReg_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSalarySheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSalarySheet_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprColumnList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprColumnList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
