Partial Public Class frmTimeTrackInterface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeTrackInterface))
        Me.pnlInterfacedDevices = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDownLoad = New System.Windows.Forms.Button()
        Me.butStartAutoDownload = New System.Windows.Forms.Button()
        Me.butStopAutoDownload = New System.Windows.Forms.Button()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.cboDateFormat = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cboOrganisationList = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.sprDevice = New FarPoint.Win.Spread.FpSpread()
        Me.sprDevice_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnLastDownlogs = New System.Windows.Forms.Button()
        Me.butTransferData = New System.Windows.Forms.Button()
        Me.btnDownLoadLogs = New System.Windows.Forms.Button()
        Me.sprLog = New FarPoint.Win.Spread.FpSpread()
        Me.sprLog_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.lblMachineStatus = New System.Windows.Forms.Label()
        Me.butExportToExcel = New System.Windows.Forms.Button()
        Me.pnlInterfacedDevices.SuspendLayout()
        CType(Me.sprDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDevice_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLog_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlInterfacedDevices
        '
        Me.pnlInterfacedDevices.BackColor = System.Drawing.Color.Transparent
        Me.pnlInterfacedDevices.Controls.Add(Me.Label4)
        Me.pnlInterfacedDevices.Controls.Add(Me.btnDownLoad)
        Me.pnlInterfacedDevices.Controls.Add(Me.butStartAutoDownload)
        Me.pnlInterfacedDevices.Controls.Add(Me.butStopAutoDownload)
        Me.pnlInterfacedDevices.Controls.Add(Me.btnClearLog)
        Me.pnlInterfacedDevices.Controls.Add(Me.cboDateFormat)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label5)
        Me.pnlInterfacedDevices.Controls.Add(Me.Button1)
        Me.pnlInterfacedDevices.Controls.Add(Me.mskDateTo)
        Me.pnlInterfacedDevices.Controls.Add(Me.mskDateFrom)
        Me.pnlInterfacedDevices.Controls.Add(Me.btnClose)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label3)
        Me.pnlInterfacedDevices.Controls.Add(Me.cboBranch)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label2)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label23)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label1)
        Me.pnlInterfacedDevices.Controls.Add(Me.Button2)
        Me.pnlInterfacedDevices.Controls.Add(Me.cboOrganisationList)
        Me.pnlInterfacedDevices.Controls.Add(Me.Label8)
        Me.pnlInterfacedDevices.Controls.Add(Me.sprDevice)
        Me.pnlInterfacedDevices.Location = New System.Drawing.Point(-2, 2)
        Me.pnlInterfacedDevices.Name = "pnlInterfacedDevices"
        Me.pnlInterfacedDevices.Size = New System.Drawing.Size(895, 241)
        Me.pnlInterfacedDevices.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(17, 218)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(501, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Note : It will import only those records for which staff code matches with the Em" & _
            "ployee Code"
        '
        'btnDownLoad
        '
        Me.btnDownLoad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDownLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownLoad.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDownLoad.Location = New System.Drawing.Point(277, 2)
        Me.btnDownLoad.Name = "btnDownLoad"
        Me.btnDownLoad.Size = New System.Drawing.Size(86, 23)
        Me.btnDownLoad.TabIndex = 10
        Me.btnDownLoad.Text = "Download Log"
        Me.ToolTip1.SetToolTip(Me.btnDownLoad, "Download the Attendance Data from m/c above for which Download column is tick.")
        Me.btnDownLoad.UseVisualStyleBackColor = False
        Me.btnDownLoad.Visible = False
        '
        'butStartAutoDownload
        '
        Me.butStartAutoDownload.BackColor = System.Drawing.Color.WhiteSmoke
        Me.butStartAutoDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butStartAutoDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butStartAutoDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butStartAutoDownload.ForeColor = System.Drawing.Color.BlueViolet
        Me.butStartAutoDownload.Location = New System.Drawing.Point(527, 2)
        Me.butStartAutoDownload.Name = "butStartAutoDownload"
        Me.butStartAutoDownload.Size = New System.Drawing.Size(118, 23)
        Me.butStartAutoDownload.TabIndex = 18
        Me.butStartAutoDownload.Text = "Start Auto Download"
        Me.ToolTip1.SetToolTip(Me.butStartAutoDownload, "Download the Attendance Data from m/c above for which Download column is tick.")
        Me.butStartAutoDownload.UseVisualStyleBackColor = False
        Me.butStartAutoDownload.Visible = False
        '
        'butStopAutoDownload
        '
        Me.butStopAutoDownload.BackColor = System.Drawing.Color.WhiteSmoke
        Me.butStopAutoDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butStopAutoDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butStopAutoDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butStopAutoDownload.ForeColor = System.Drawing.Color.BlueViolet
        Me.butStopAutoDownload.Location = New System.Drawing.Point(651, 2)
        Me.butStopAutoDownload.Name = "butStopAutoDownload"
        Me.butStopAutoDownload.Size = New System.Drawing.Size(118, 23)
        Me.butStopAutoDownload.TabIndex = 17
        Me.butStopAutoDownload.Text = "Stop Auto Download"
        Me.ToolTip1.SetToolTip(Me.butStopAutoDownload, "Download the Attendance Data from m/c above for which Download column is tick.")
        Me.butStopAutoDownload.UseVisualStyleBackColor = False
        Me.butStopAutoDownload.Visible = False
        '
        'btnClearLog
        '
        Me.btnClearLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClearLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClearLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearLog.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClearLog.Location = New System.Drawing.Point(196, 0)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 11
        Me.btnClearLog.Text = "Clear Log"
        Me.ToolTip1.SetToolTip(Me.btnClearLog, "Clears the Attendance Log from Machine")
        Me.btnClearLog.UseVisualStyleBackColor = False
        Me.btnClearLog.Visible = False
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.DropDownWidth = 350
        Me.cboDateFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Items.AddRange(New Object() {"dd/MM/yyyy", "dd-MM-yyyy", "MM/dd/yyyy", "MM-dd-yyyy", "yyyy/MM/dd", "yyyy-MM-dd"})
        Me.cboDateFormat.Location = New System.Drawing.Point(181, 192)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(196, 23)
        Me.cboDateFormat.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 15)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Date Format in Att. Machine"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(104, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Back Up"
        Me.ToolTip1.SetToolTip(Me.Button1, "Back up the Machin Data")
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Location = New System.Drawing.Point(651, 195)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(79, 20)
        Me.mskDateTo.TabIndex = 13
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Location = New System.Drawing.Point(541, 195)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(77, 20)
        Me.mskDateFrom.TabIndex = 12
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(770, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Cick here to exit")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(624, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "To"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.DropDownWidth = 350
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboBranch.Location = New System.Drawing.Point(541, 166)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(240, 23)
        Me.cboBranch.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(392, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Import Attendance From"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(452, 166)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 15)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Select Branch"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(420, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "List of Devices"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button2.Location = New System.Drawing.Point(12, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 23)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Restore "
        Me.ToolTip1.SetToolTip(Me.Button2, "Restore the Data from backup file to Machin")
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'cboOrganisationList
        '
        Me.cboOrganisationList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrganisationList.DropDownWidth = 350
        Me.cboOrganisationList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrganisationList.FormattingEnabled = True
        Me.cboOrganisationList.Items.AddRange(New Object() {"Biometric Attendance System"})
        Me.cboOrganisationList.Location = New System.Drawing.Point(181, 164)
        Me.cboOrganisationList.Name = "cboOrganisationList"
        Me.cboOrganisationList.Size = New System.Drawing.Size(240, 23)
        Me.cboOrganisationList.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 15)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Select Organisation "
        '
        'sprDevice
        '
        Me.sprDevice.About = "3.0.2004.2005"
        Me.sprDevice.AccessibleDescription = "sprDevice, Sheet1, Row 0, Column 0, "
        Me.sprDevice.BackColor = System.Drawing.Color.Transparent
        Me.sprDevice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDevice.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprDevice.EditModeReplace = True
        Me.sprDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDevice.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDevice.Location = New System.Drawing.Point(12, 31)
        Me.sprDevice.Name = "sprDevice"
        Me.sprDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDevice.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDevice_Sheet1})
        Me.sprDevice.Size = New System.Drawing.Size(769, 129)
        Me.sprDevice.TabIndex = 8
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDevice.TextTipAppearance = TipAppearance1
        Me.sprDevice.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'sprDevice_Sheet1
        '
        Me.sprDevice_Sheet1.Reset()
        Me.sprDevice_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDevice_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDevice_Sheet1.ColumnCount = 6
        Me.sprDevice_Sheet1.RowCount = 5
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Device No."
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name"
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "IP Addr."
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Baud Rate"
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Download"
        Me.sprDevice_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Status"
        Me.sprDevice_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDevice_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDevice_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDevice_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDevice_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.sprDevice_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprDevice_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDevice_Sheet1.Columns.Get(0).Label = "Device No."
        Me.sprDevice_Sheet1.Columns.Get(0).Width = 71.0!
        Me.sprDevice_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDevice_Sheet1.Columns.Get(1).Label = "Name"
        Me.sprDevice_Sheet1.Columns.Get(1).Width = 199.0!
        Me.sprDevice_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprDevice_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDevice_Sheet1.Columns.Get(2).Label = "IP Addr."
        Me.sprDevice_Sheet1.Columns.Get(2).Width = 106.0!
        Me.sprDevice_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDevice_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDevice_Sheet1.Columns.Get(3).Label = "Baud Rate"
        Me.sprDevice_Sheet1.Columns.Get(3).Locked = True
        Me.sprDevice_Sheet1.Columns.Get(3).Width = 98.0!
        Me.sprDevice_Sheet1.Columns.Get(4).CellType = CheckBoxCellType1
        Me.sprDevice_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDevice_Sheet1.Columns.Get(4).Label = "Download"
        Me.sprDevice_Sheet1.Columns.Get(4).Width = 77.0!
        Me.sprDevice_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDevice_Sheet1.Columns.Get(5).Label = "Status"
        Me.sprDevice_Sheet1.Columns.Get(5).Locked = True
        Me.sprDevice_Sheet1.Columns.Get(5).Width = 160.0!
        Me.sprDevice_Sheet1.FrozenColumnCount = 5
        Me.sprDevice_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDevice_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDevice_Sheet1.RowHeader.Columns.Get(0).Width = 25.0!
        Me.sprDevice_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDevice_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprDevice_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDevice_Sheet1.Rows.Get(0).Height = 19.0!
        Me.sprDevice_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDevice_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDevice_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprDevice.SetViewportLeftColumn(0, 0, 5)
        Me.sprDevice.SetActiveViewport(0, 0, -1)
        '
        'btnLastDownlogs
        '
        Me.btnLastDownlogs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLastDownlogs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLastDownlogs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLastDownlogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLastDownlogs.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnLastDownlogs.Location = New System.Drawing.Point(331, 273)
        Me.btnLastDownlogs.Name = "btnLastDownlogs"
        Me.btnLastDownlogs.Size = New System.Drawing.Size(146, 23)
        Me.btnLastDownlogs.TabIndex = 56
        Me.btnLastDownlogs.Text = "Last Downloaded logs"
        Me.btnLastDownlogs.UseVisualStyleBackColor = False
        '
        'butTransferData
        '
        Me.butTransferData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.butTransferData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butTransferData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butTransferData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTransferData.ForeColor = System.Drawing.Color.BlueViolet
        Me.butTransferData.Location = New System.Drawing.Point(135, 273)
        Me.butTransferData.Name = "butTransferData"
        Me.butTransferData.Size = New System.Drawing.Size(190, 23)
        Me.butTransferData.TabIndex = 55
        Me.butTransferData.Text = "Transfer Data to Attendance Module"
        Me.butTransferData.UseVisualStyleBackColor = False
        '
        'btnDownLoadLogs
        '
        Me.btnDownLoadLogs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDownLoadLogs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownLoadLogs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownLoadLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownLoadLogs.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDownLoadLogs.Location = New System.Drawing.Point(14, 273)
        Me.btnDownLoadLogs.Name = "btnDownLoadLogs"
        Me.btnDownLoadLogs.Size = New System.Drawing.Size(118, 23)
        Me.btnDownLoadLogs.TabIndex = 14
        Me.btnDownLoadLogs.Text = "Download Logs Only"
        Me.btnDownLoadLogs.UseVisualStyleBackColor = False
        '
        'sprLog
        '
        Me.sprLog.About = "3.0.2004.2005"
        Me.sprLog.AccessibleDescription = "sprLog, Sheet1, Row 0, Column 0, "
        Me.sprLog.BackColor = System.Drawing.Color.Transparent
        Me.sprLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLog.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprLog.EditModeReplace = True
        Me.sprLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLog.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprLog.Location = New System.Drawing.Point(12, 295)
        Me.sprLog.Name = "sprLog"
        Me.sprLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLog.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLog_Sheet1})
        Me.sprLog.Size = New System.Drawing.Size(741, 335)
        Me.sprLog.TabIndex = 9
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLog.TextTipAppearance = TipAppearance2
        Me.sprLog.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        '
        'sprLog_Sheet1
        '
        Me.sprLog_Sheet1.Reset()
        Me.sprLog_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprLog_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLog_Sheet1.ColumnCount = 3
        Me.sprLog_Sheet1.RowCount = 5
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Att Date"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Staff Code"
        Me.sprLog_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Staff Name"
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLog_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLog_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2011, 4, 1, 17, 19, 39, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2011, 4, 1, 17, 19, 39, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy HH:mm:ss"
        Me.sprLog_Sheet1.Columns.Get(0).CellType = DateTimeCellType1
        Me.sprLog_Sheet1.Columns.Get(0).Label = "Att Date"
        Me.sprLog_Sheet1.Columns.Get(0).Width = 140.0!
        Me.sprLog_Sheet1.Columns.Get(1).Label = "Staff Code"
        Me.sprLog_Sheet1.Columns.Get(1).Width = 122.0!
        Me.sprLog_Sheet1.Columns.Get(2).Label = "Staff Name"
        Me.sprLog_Sheet1.Columns.Get(2).Width = 300.0!
        Me.sprLog_Sheet1.FrozenColumnCount = 5
        Me.sprLog_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLog_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLog_Sheet1.RowHeader.Columns.Get(0).Width = 25.0!
        Me.sprLog_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLog_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLog_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLog_Sheet1.Rows.Get(0).Height = 19.0!
        Me.sprLog_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprLog_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLog_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprLog.SetViewportLeftColumn(0, 0, 5)
        Me.sprLog.SetActiveViewport(0, 0, -1)
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'lblMachineStatus
        '
        Me.lblMachineStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblMachineStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachineStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblMachineStatus.Location = New System.Drawing.Point(16, 277)
        Me.lblMachineStatus.Name = "lblMachineStatus"
        Me.lblMachineStatus.Size = New System.Drawing.Size(737, 18)
        Me.lblMachineStatus.TabIndex = 10
        '
        'butExportToExcel
        '
        Me.butExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butExportToExcel.Location = New System.Drawing.Point(579, 273)
        Me.butExportToExcel.Name = "butExportToExcel"
        Me.butExportToExcel.Size = New System.Drawing.Size(168, 23)
        Me.butExportToExcel.TabIndex = 11
        Me.butExportToExcel.Text = "Export to Excel"
        Me.butExportToExcel.UseVisualStyleBackColor = True
        '
        'frmTimeTrackInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(930, 689)
        Me.Controls.Add(Me.btnLastDownlogs)
        Me.Controls.Add(Me.btnDownLoadLogs)
        Me.Controls.Add(Me.butTransferData)
        Me.Controls.Add(Me.butExportToExcel)
        Me.Controls.Add(Me.lblMachineStatus)
        Me.Controls.Add(Me.sprLog)
        Me.Controls.Add(Me.pnlInterfacedDevices)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTimeTrackInterface"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Time Track Interface"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlInterfacedDevices.ResumeLayout(False)
        Me.pnlInterfacedDevices.PerformLayout()
        CType(Me.sprDevice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDevice_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLog_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
