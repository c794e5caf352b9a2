Partial Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboRegionOffice = New System.Windows.Forms.ComboBox()
        Me.lnklblNotes = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrepareFile = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnFillfrmSalary = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.mskDateTo = New System.Windows.Forms.MaskedTextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.mskDateFrom = New System.Windows.Forms.MaskedTextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFinancialYear = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.blbHeading = New System.Windows.Forms.Label()
        Me.grpNote = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprPF = New FarPoint.Win.Spread.FpSpread()
        Me.cntmenustrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1.SuspendLayout()
        Me.grpNote.SuspendLayout()
        CType(Me.sprPF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntmenustrip.SuspendLayout()
        CType(Me.sprPF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cboRegionOffice)
        Me.Panel1.Controls.Add(Me.lnklblNotes)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnPrepareFile)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnFillfrmSalary)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.mskDateTo)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.mskDateFrom)
        Me.Panel1.Controls.Add(Me.lblFrom)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboFinancialYear)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.blbHeading)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 100)
        Me.Panel1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(269, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(572, 13)
        Me.Label7.TabIndex = 583
        Me.Label7.Text = "Note : Always give Leaving Date for those employee who left from PF and For Newly" & _
    " Joined Employee give Joining Date"
        Me.Label7.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LinkLabel2.Location = New System.Drawing.Point(44, 80)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(198, 16)
        Me.LinkLabel2.TabIndex = 578
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Online ECR Challan Submission"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(45, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 15)
        Me.Label14.TabIndex = 582
        Me.Label14.Text = "Region Office"
        Me.Label14.Visible = False
        '
        'cboRegionOffice
        '
        Me.cboRegionOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegionOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegionOffice.ForeColor = System.Drawing.Color.Black
        Me.cboRegionOffice.FormattingEnabled = True
        Me.cboRegionOffice.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboRegionOffice.Location = New System.Drawing.Point(140, 78)
        Me.cboRegionOffice.Name = "cboRegionOffice"
        Me.cboRegionOffice.Size = New System.Drawing.Size(123, 21)
        Me.cboRegionOffice.TabIndex = 581
        Me.cboRegionOffice.Visible = False
        '
        'lnklblNotes
        '
        Me.lnklblNotes.AutoSize = True
        Me.lnklblNotes.BackColor = System.Drawing.Color.Transparent
        Me.lnklblNotes.LinkColor = System.Drawing.Color.Red
        Me.lnklblNotes.Location = New System.Drawing.Point(3, 82)
        Me.lnklblNotes.Name = "lnklblNotes"
        Me.lnklblNotes.Size = New System.Drawing.Size(35, 13)
        Me.lnklblNotes.TabIndex = 194
        Me.lnklblNotes.TabStop = True
        Me.lnklblNotes.Text = "Notes"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(800, 55)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(201, 23)
        Me.btnClose.TabIndex = 193
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(926, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 192
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrepareFile
        '
        Me.btnPrepareFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrepareFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrepareFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrepareFile.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrepareFile.Location = New System.Drawing.Point(800, 3)
        Me.btnPrepareFile.Name = "btnPrepareFile"
        Me.btnPrepareFile.Size = New System.Drawing.Size(120, 23)
        Me.btnPrepareFile.TabIndex = 191
        Me.btnPrepareFile.Text = "&Prepare ECR File"
        Me.btnPrepareFile.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(449, 21)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(114, 13)
        Me.lblStatus.TabIndex = 190
        Me.lblStatus.Text = "Load from Saved Data"
        Me.lblStatus.Visible = False
        '
        'btnFillfrmSalary
        '
        Me.btnFillfrmSalary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillfrmSalary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillfrmSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillfrmSalary.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnFillfrmSalary.Location = New System.Drawing.Point(800, 29)
        Me.btnFillfrmSalary.Name = "btnFillfrmSalary"
        Me.btnFillfrmSalary.Size = New System.Drawing.Size(120, 23)
        Me.btnFillfrmSalary.TabIndex = 189
        Me.btnFillfrmSalary.Text = "&Fill from Salary Details"
        Me.btnFillfrmSalary.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(926, 29)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 188
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'mskDateTo
        '
        Me.mskDateTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTo.Location = New System.Drawing.Point(527, 47)
        Me.mskDateTo.Mask = "##/##/####"
        Me.mskDateTo.Name = "mskDateTo"
        Me.mskDateTo.Size = New System.Drawing.Size(85, 20)
        Me.mskDateTo.TabIndex = 182
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(496, 50)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(21, 15)
        Me.lblTo.TabIndex = 186
        Me.lblTo.Text = "To"
        '
        'mskDateFrom
        '
        Me.mskDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateFrom.Location = New System.Drawing.Point(397, 47)
        Me.mskDateFrom.Mask = "##/##/####"
        Me.mskDateFrom.Name = "mskDateFrom"
        Me.mskDateFrom.Size = New System.Drawing.Size(85, 20)
        Me.mskDateFrom.TabIndex = 181
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(352, 50)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 15)
        Me.lblFrom.TabIndex = 185
        Me.lblFrom.Text = "From"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 183
        Me.Label4.Text = "F.Y."
        '
        'cboFinancialYear
        '
        Me.cboFinancialYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinancialYear.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboFinancialYear.FormattingEnabled = True
        Me.cboFinancialYear.Location = New System.Drawing.Point(99, 28)
        Me.cboFinancialYear.Name = "cboFinancialYear"
        Me.cboFinancialYear.Size = New System.Drawing.Size(87, 21)
        Me.cboFinancialYear.TabIndex = 179
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 184
        Me.Label5.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(99, 53)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(87, 21)
        Me.cboMonth.TabIndex = 180
        '
        'blbHeading
        '
        Me.blbHeading.AutoSize = True
        Me.blbHeading.BackColor = System.Drawing.Color.Transparent
        Me.blbHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blbHeading.ForeColor = System.Drawing.Color.DarkViolet
        Me.blbHeading.Location = New System.Drawing.Point(454, 3)
        Me.blbHeading.Name = "blbHeading"
        Me.blbHeading.Size = New System.Drawing.Size(101, 20)
        Me.blbHeading.TabIndex = 0
        Me.blbHeading.Text = "PF eReturn"
        '
        'grpNote
        '
        Me.grpNote.Controls.Add(Me.Label6)
        Me.grpNote.Controls.Add(Me.Label3)
        Me.grpNote.Controls.Add(Me.Label2)
        Me.grpNote.Controls.Add(Me.Label1)
        Me.grpNote.Location = New System.Drawing.Point(33, 100)
        Me.grpNote.Name = "grpNote"
        Me.grpNote.Size = New System.Drawing.Size(330, 174)
        Me.grpNote.TabIndex = 81
        Me.grpNote.TabStop = False
        Me.grpNote.Text = "Note's"
        Me.grpNote.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(222, 26)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "* Member ID should be greater than zero and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "less than 9999999 not Negative."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(316, 39)
        Me.Label3.TabIndex = 196
        Me.Label3.Text = "* If Date of joining (EPF/EPS) are not provided then values in the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "other details like father's/husband's " & _
    "name, dob, relationship and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gender are not required."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(258, 26)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "* Reason for Leaving Cannot be blank i.e. Mandatory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " if Date of Exit from EPF is provided"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-1, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 39)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = "* Please Note Father Name, Relationship with member, Date of Birth," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Gender, Date Of Joining EPF and Date Of Joining EPS " & _
    "is applicable" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " only for new Members"
        '
        'sprPF
        '
        Me.sprPF.About = "3.0.2004.2005"
        Me.sprPF.AccessibleDescription = "sprPF, Sheet1, Row 0, Column 0, "
        Me.sprPF.BackColor = System.Drawing.Color.Transparent
        Me.sprPF.ContextMenuStrip = Me.cntmenustrip
        Me.sprPF.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprPF.EditModeReplace = True
        Me.sprPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF.Location = New System.Drawing.Point(0, 100)
        Me.sprPF.Name = "sprPF"
        Me.sprPF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPF_Sheet1})
        Me.sprPF.Size = New System.Drawing.Size(1004, 492)
        Me.sprPF.TabIndex = 80
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPF.TextTipAppearance = TipAppearance1
        Me.sprPF.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'cntmenustrip
        '
        Me.cntmenustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToolStripMenuItem})
        Me.cntmenustrip.Name = "ContextMenuStrip1"
        Me.cntmenustrip.Size = New System.Drawing.Size(151, 26)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ExportToolStripMenuItem.Text = "Export to Excel"
        '
        'sprPF_Sheet1
        '
        Me.sprPF_Sheet1.Reset()
        Me.sprPF_Sheet1.SheetName = "Sheet1"
        '
        'formulas and other settings
        '
        Me.sprPF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPF_Sheet1.ColumnCount = 27
        Me.sprPF_Sheet1.RowCount = 50
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Member ID"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Member Name"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "EPF Wages"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "EPS Wages"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "EPF Contribution (EE Share) due"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "EPF Contribution (EE Share) being remitted"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "EPS Contribution due"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "EPS Contribution being remitted"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Diff EPF and EPS Contribution (ER Share) due"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Diff EPF and EPS Contribution (ER Share) being remitted"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "NCP Days"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Refund of Advances"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Arrear EPF Wages"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Arrear EPF EE Share"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Arrear EPF ER Share"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Arrear EPS"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Father’s/Husband’s Name"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Relationship with the Member"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Date of Birth"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Gender"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Date of Joining EPF"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 21).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Date of Joining EPS"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 22).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Date of Exit from EPF"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 23).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Date of Exit from EPS"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 24).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Reason for leaving"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "EmpID"
        Me.sprPF_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "SrNo"
        Me.sprPF_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPF_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPF_Sheet1.ColumnHeader.Rows.Get(0).Height = 65.0!
        Me.sprPF_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprPF_Sheet1.Columns.Get(0).AllowAutoSort = True
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 9999999.0R
        NumberCellType2.MinimumValue = -10000000.0R
        Me.sprPF_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.sprPF_Sheet1.Columns.Get(0).Label = "Member ID"
        Me.sprPF_Sheet1.Columns.Get(0).Width = 134.0!
        Me.sprPF_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprPF_Sheet1.Columns.Get(1).AllowAutoSort = True
        TextCellType12.MaxLength = 85
        Me.sprPF_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprPF_Sheet1.Columns.Get(1).Label = "Member Name"
        Me.sprPF_Sheet1.Columns.Get(1).Width = 150.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(2).CellType = NumberCellType3
        Me.sprPF_Sheet1.Columns.Get(2).Label = "EPF Wages"
        Me.sprPF_Sheet1.Columns.Get(2).Width = 68.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(3).CellType = NumberCellType4
        Me.sprPF_Sheet1.Columns.Get(3).Label = "EPS Wages"
        Me.sprPF_Sheet1.Columns.Get(3).Width = 70.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(4).CellType = NumberCellType5
        Me.sprPF_Sheet1.Columns.Get(4).Label = "EPF Contribution (EE Share) due"
        Me.sprPF_Sheet1.Columns.Get(4).Width = 95.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.sprPF_Sheet1.Columns.Get(5).Label = "EPF Contribution (EE Share) being remitted"
        Me.sprPF_Sheet1.Columns.Get(5).Width = 104.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.sprPF_Sheet1.Columns.Get(6).Label = "EPS Contribution due"
        Me.sprPF_Sheet1.Columns.Get(6).Width = 76.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(7).CellType = NumberCellType8
        Me.sprPF_Sheet1.Columns.Get(7).Label = "EPS Contribution being remitted"
        Me.sprPF_Sheet1.Columns.Get(7).Width = 81.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(8).CellType = NumberCellType9
        Me.sprPF_Sheet1.Columns.Get(8).Label = "Diff EPF and EPS Contribution (ER Share) due"
        Me.sprPF_Sheet1.Columns.Get(8).Width = 110.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(9).CellType = NumberCellType10
        Me.sprPF_Sheet1.Columns.Get(9).Label = "Diff EPF and EPS Contribution (ER Share) being remitted"
        Me.sprPF_Sheet1.Columns.Get(9).Width = 123.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 99.0R
        Me.sprPF_Sheet1.Columns.Get(10).CellType = NumberCellType11
        Me.sprPF_Sheet1.Columns.Get(10).Label = "NCP Days"
        NumberCellType13.DecimalPlaces = 0
        NumberCellType13.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(11).CellType = NumberCellType13
        Me.sprPF_Sheet1.Columns.Get(11).Label = "Refund of Advances"
        Me.sprPF_Sheet1.Columns.Get(11).Width = 72.0!
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(12).CellType = NumberCellType14
        Me.sprPF_Sheet1.Columns.Get(12).Label = "Arrear EPF Wages"
        NumberCellType15.DecimalPlaces = 0
        NumberCellType15.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(13).CellType = NumberCellType15
        Me.sprPF_Sheet1.Columns.Get(13).Label = "Arrear EPF EE Share"
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(14).CellType = NumberCellType16
        Me.sprPF_Sheet1.Columns.Get(14).Label = "Arrear EPF ER Share"
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 9999999999.0R
        Me.sprPF_Sheet1.Columns.Get(15).CellType = NumberCellType17
        Me.sprPF_Sheet1.Columns.Get(15).Label = "Arrear EPS"
        TextCellType13.MaxLength = 85
        Me.sprPF_Sheet1.Columns.Get(16).CellType = TextCellType13
        Me.sprPF_Sheet1.Columns.Get(16).Label = "Father’s/Husband’s Name"
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"F", "S"}
        Me.sprPF_Sheet1.Columns.Get(17).CellType = ComboBoxCellType2
        Me.sprPF_Sheet1.Columns.Get(17).Label = "Relationship with the Member"
        Me.sprPF_Sheet1.Columns.Get(17).Width = 80.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Male", "Female"}
        Me.sprPF_Sheet1.Columns.Get(19).CellType = ComboBoxCellType3
        Me.sprPF_Sheet1.Columns.Get(19).Label = "Gender"
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"C (Cessation) ", "S (Superannuation) ", "R ( Retirement)", "D (Death in Service)", "P (Permanent " & _
        "Disablement)"}
        Me.sprPF_Sheet1.Columns.Get(24).CellType = ComboBoxCellType4
        Me.sprPF_Sheet1.Columns.Get(24).Label = "Reason for leaving"
        Me.sprPF_Sheet1.Columns.Get(24).Width = 115.0!
        Me.sprPF_Sheet1.Columns.Get(25).Label = "EmpID"
        Me.sprPF_Sheet1.Columns.Get(25).Visible = False
        Me.sprPF_Sheet1.Columns.Get(26).Label = "SrNo"
        Me.sprPF_Sheet1.Columns.Get(26).Visible = False
        Me.sprPF_Sheet1.FrozenColumnCount = 2
        Me.sprPF_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPF_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPF_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPF_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPF_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPF_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprPF.SetViewportLeftColumn(0, 0, 2)
        Me.sprPF.SetActiveViewport(0, 0, -1)
        '
        'frmPFeReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1028, 592)
        Me.Controls.Add(Me.sprPF)
        Me.Controls.Add(Me.grpNote)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPFeReturn"
        Me.Text = "PF eReturn"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpNote.ResumeLayout(False)
        Me.grpNote.PerformLayout()
        CType(Me.sprPF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntmenustrip.ResumeLayout(False)
        CType(Me.sprPF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
