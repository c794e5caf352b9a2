Partial Class frmForm15
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtEstablishmentAdrr3 = New System.Windows.Forms.TextBox
        Me.txtEstablishmentAddr2 = New System.Windows.Forms.TextBox
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.sprEmpInfo = New FarPoint.Win.Spread.FpSpread
        Me.cnxtSpread = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteRows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSheet = New System.Windows.Forms.ToolStripMenuItem
        Me.sprEmpInfo_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.txtGroupCode = New System.Windows.Forms.TextBox
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.txtCodeNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEstablishmentAddr = New System.Windows.Forms.TextBox
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chklstBranchList = New System.Windows.Forms.CheckedListBox
        Me.txtBranchList = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboAY = New System.Windows.Forms.ComboBox
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cboState = New System.Windows.Forms.ComboBox
        Me.butFillFromMaster = New System.Windows.Forms.Button
        Me.btnCreateFile = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboRegionOffice = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprEmpInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cnxtSpread.SuspendLayout()
        CType(Me.sprEmpInfo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Establishment Name "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAdrr3)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAddr2)
        Me.GroupBox1.Controls.Add(Me.mskVerificationDate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.sprEmpInfo)
        Me.GroupBox1.Controls.Add(Me.txtGroupCode)
        Me.GroupBox1.Controls.Add(Me.txtMonth)
        Me.GroupBox1.Controls.Add(Me.txtCodeNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAddr)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chklstBranchList)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(892, 491)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtEstablishmentAdrr3
        '
        Me.txtEstablishmentAdrr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAdrr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAdrr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstablishmentAdrr3.Location = New System.Drawing.Point(191, 128)
        Me.txtEstablishmentAdrr3.Name = "txtEstablishmentAdrr3"
        Me.txtEstablishmentAdrr3.Size = New System.Drawing.Size(515, 20)
        Me.txtEstablishmentAdrr3.TabIndex = 4
        '
        'txtEstablishmentAddr2
        '
        Me.txtEstablishmentAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstablishmentAddr2.Location = New System.Drawing.Point(191, 102)
        Me.txtEstablishmentAddr2.Name = "txtEstablishmentAddr2"
        Me.txtEstablishmentAddr2.Size = New System.Drawing.Size(515, 20)
        Me.txtEstablishmentAddr2.TabIndex = 3
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerificationDate.Location = New System.Drawing.Point(47, 458)
        Me.mskVerificationDate.Mask = "00/00/0000"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(100, 20)
        Me.mskVerificationDate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.mskVerificationDate, "Date")
        Me.mskVerificationDate.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 458)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(175, 458)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(665, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Signature of the Employer or other authorised officer of the Factory/Establishmen" & _
            "t and Stamp of the Factory/Establishment"
        '
        'sprEmpInfo
        '
        Me.sprEmpInfo.About = "3.0.2004.2005"
        Me.sprEmpInfo.AccessibleDescription = "sprEmpInfo, Sheet1, Row 0, Column 0, "
        Me.sprEmpInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEmpInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEmpInfo.ContextMenuStrip = Me.cnxtSpread
        Me.sprEmpInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEmpInfo.Location = New System.Drawing.Point(6, 153)
        Me.sprEmpInfo.Name = "sprEmpInfo"
        Me.sprEmpInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmpInfo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmpInfo_Sheet1})
        Me.sprEmpInfo.Size = New System.Drawing.Size(881, 284)
        Me.sprEmpInfo.TabIndex = 7
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmpInfo.TextTipAppearance = TipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprEmpInfo, "Employee Details")
        '
        'cnxtSpread
        '
        Me.cnxtSpread.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddRow, Me.mnuDeleteRows, Me.mnuPrintSheet})
        Me.cnxtSpread.Name = "cnxtSpread"
        Me.cnxtSpread.Size = New System.Drawing.Size(176, 70)
        '
        'mnuAddRow
        '
        Me.mnuAddRow.Name = "mnuAddRow"
        Me.mnuAddRow.Size = New System.Drawing.Size(175, 22)
        Me.mnuAddRow.Text = "Add Row(s)"
        '
        'mnuDeleteRows
        '
        Me.mnuDeleteRows.Name = "mnuDeleteRows"
        Me.mnuDeleteRows.Size = New System.Drawing.Size(175, 22)
        Me.mnuDeleteRows.Text = "Delete Row(s)"
        '
        'mnuPrintSheet
        '
        Me.mnuPrintSheet.Name = "mnuPrintSheet"
        Me.mnuPrintSheet.Size = New System.Drawing.Size(175, 22)
        Me.mnuPrintSheet.Text = "Print / Preview Sheet"
        '
        'sprEmpInfo_Sheet1
        '
        Me.sprEmpInfo_Sheet1.Reset()
        Me.sprEmpInfo_Sheet1.SheetName = "Sheet1"
        'Formulas and cell types are not compatible with R1C1 reference style.
        Me.sprEmpInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmpInfo_Sheet1.ColumnCount = 21
        Me.sprEmpInfo_Sheet1.ColumnHeader.RowCount = 2
        Me.sprEmpInfo_Sheet1.RowCount = 10
        Me.sprEmpInfo_Sheet1.Cells.Get(0, 20).Value = ""
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Account No."
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of the employee"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Father's Name of Husband's Name in case of married women"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Birth"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Sex"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date of joining the fund"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Total period of previous service as on date of joining the fund"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Remarks"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Bank Account No"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Branch Name"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Name Of Bank"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Address 1"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Address 2"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "City"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "District"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "State"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Pin"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "International Worker"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Mobile No."
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Father / Husband"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Marital Status"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "(1)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "(2)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "(3)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "(4)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "(5)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "(6)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "(7)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "(8)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = " "
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 9).CellType = TextCellType1
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "(9)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 10).CellType = TextCellType2
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "(10)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 11).CellType = TextCellType3
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "(11a)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 12).CellType = TextCellType4
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "(11b)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 13).CellType = TextCellType5
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "(12)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 14).CellType = TextCellType6
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "(13)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 15).CellType = TextCellType7
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "(14)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 16).CellType = TextCellType8
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "(15)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 17).CellType = TextCellType9
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "(16)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 18).CellType = TextCellType10
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "(17)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 19).CellType = TextCellType11
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "(18)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 20).CellType = TextCellType12
        Me.sprEmpInfo_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "(19)"
        Me.sprEmpInfo_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEmpInfo_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEmpInfo_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmpInfo_Sheet1.ColumnHeader.Rows.Get(0).Height = 61.0!
        Me.sprEmpInfo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEmpInfo_Sheet1.Columns.Get(0).Label = "(1)"
        Me.sprEmpInfo_Sheet1.Columns.Get(0).Width = 62.0!
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType12.Editable = True
        Me.sprEmpInfo_Sheet1.Columns.Get(1).CellType = ComboBoxCellType12
        Me.sprEmpInfo_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmpInfo_Sheet1.Columns.Get(1).Label = "(2)"
        Me.sprEmpInfo_Sheet1.Columns.Get(1).Width = 146.0!
        TextCellType18.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprEmpInfo_Sheet1.Columns.Get(2).CellType = TextCellType18
        Me.sprEmpInfo_Sheet1.Columns.Get(2).Label = "(3)"
        Me.sprEmpInfo_Sheet1.Columns.Get(2).Width = 146.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEmpInfo_Sheet1.Columns.Get(3).CellType = MaskCellType1
        Me.sprEmpInfo_Sheet1.Columns.Get(3).Label = "(4)"
        Me.sprEmpInfo_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprEmpInfo_Sheet1.Columns.Get(4).Label = "(5)"
        Me.sprEmpInfo_Sheet1.Columns.Get(4).Width = 50.0!
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprEmpInfo_Sheet1.Columns.Get(5).CellType = MaskCellType2
        Me.sprEmpInfo_Sheet1.Columns.Get(5).Label = "(6)"
        Me.sprEmpInfo_Sheet1.Columns.Get(5).Width = 75.0!
        Me.sprEmpInfo_Sheet1.Columns.Get(6).Label = "(7)"
        Me.sprEmpInfo_Sheet1.Columns.Get(6).Width = 104.0!
        Me.sprEmpInfo_Sheet1.Columns.Get(7).CellType = TextCellType19
        Me.sprEmpInfo_Sheet1.Columns.Get(7).Label = "(8)"
        Me.sprEmpInfo_Sheet1.Columns.Get(7).Width = 123.0!
        TextCellType20.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType20.MaxLength = 30
        Me.sprEmpInfo_Sheet1.Columns.Get(8).CellType = TextCellType20
        Me.sprEmpInfo_Sheet1.Columns.Get(8).Label = " "
        Me.sprEmpInfo_Sheet1.Columns.Get(8).Width = 75.0!
        TextCellType21.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprEmpInfo_Sheet1.Columns.Get(9).CellType = TextCellType21
        Me.sprEmpInfo_Sheet1.Columns.Get(9).Label = "(9)"
        Me.sprEmpInfo_Sheet1.Columns.Get(9).Width = 127.0!
        TextCellType22.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType22.MaxLength = 50
        Me.sprEmpInfo_Sheet1.Columns.Get(10).CellType = TextCellType22
        Me.sprEmpInfo_Sheet1.Columns.Get(10).Label = "(10)"
        Me.sprEmpInfo_Sheet1.Columns.Get(10).Width = 108.0!
        TextCellType23.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType23.MaxLength = 35
        Me.sprEmpInfo_Sheet1.Columns.Get(11).CellType = TextCellType23
        Me.sprEmpInfo_Sheet1.Columns.Get(11).Label = "(11a)"
        Me.sprEmpInfo_Sheet1.Columns.Get(11).Width = 197.0!
        TextCellType24.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType24.MaxLength = 35
        Me.sprEmpInfo_Sheet1.Columns.Get(12).CellType = TextCellType24
        Me.sprEmpInfo_Sheet1.Columns.Get(12).Label = "(11b)"
        Me.sprEmpInfo_Sheet1.Columns.Get(12).Width = 157.0!
        TextCellType25.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType25.MaxLength = 35
        Me.sprEmpInfo_Sheet1.Columns.Get(13).CellType = TextCellType25
        Me.sprEmpInfo_Sheet1.Columns.Get(13).Label = "(12)"
        TextCellType26.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType26.MaxLength = 35
        Me.sprEmpInfo_Sheet1.Columns.Get(14).CellType = TextCellType26
        Me.sprEmpInfo_Sheet1.Columns.Get(14).Label = "(13)"
        TextCellType27.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType27.MaxLength = 35
        Me.sprEmpInfo_Sheet1.Columns.Get(15).CellType = TextCellType27
        Me.sprEmpInfo_Sheet1.Columns.Get(15).Label = "(14)"
        Me.sprEmpInfo_Sheet1.Columns.Get(15).Width = 119.0!
        TextCellType28.MaxLength = 11
        Me.sprEmpInfo_Sheet1.Columns.Get(16).CellType = TextCellType28
        Me.sprEmpInfo_Sheet1.Columns.Get(16).Label = "(15)"
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Items = New String() {"Y", "N"}
        Me.sprEmpInfo_Sheet1.Columns.Get(17).CellType = ComboBoxCellType14
        Me.sprEmpInfo_Sheet1.Columns.Get(17).Label = "(16)"
        Me.sprEmpInfo_Sheet1.Columns.Get(17).Width = 77.0!
        TextCellType29.MaxLength = 15
        Me.sprEmpInfo_Sheet1.Columns.Get(18).CellType = TextCellType29
        Me.sprEmpInfo_Sheet1.Columns.Get(18).Label = "(17)"
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Items = New String() {"F (Father)", "S (Husband)"}
        Me.sprEmpInfo_Sheet1.Columns.Get(19).CellType = ComboBoxCellType15
        Me.sprEmpInfo_Sheet1.Columns.Get(19).Label = "(18)"
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.Items = New String() {"E (WIDOWER)", "M (MARRIED)", "R (REMARRIED)", "U (UNMARRIED)", "W (WIDOW)", "D (DIVORCEE)"}
        Me.sprEmpInfo_Sheet1.Columns.Get(20).CellType = ComboBoxCellType13
        Me.sprEmpInfo_Sheet1.Columns.Get(20).Label = "(19)"
        Me.sprEmpInfo_Sheet1.Columns.Get(20).Width = 76.0!
        CType(Me.sprEmpInfo_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEmpInfo_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEmpInfo_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprEmpInfo_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmpInfo_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprEmpInfo_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        'Formulas and cell types are not compatible with R1C1 reference style.
        Me.sprEmpInfo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtGroupCode
        '
        Me.txtGroupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGroupCode.Location = New System.Drawing.Point(785, 75)
        Me.txtGroupCode.Name = "txtGroupCode"
        Me.txtGroupCode.Size = New System.Drawing.Size(98, 20)
        Me.txtGroupCode.TabIndex = 6
        '
        'txtMonth
        '
        Me.txtMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMonth.Location = New System.Drawing.Point(191, 31)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(91, 20)
        Me.txtMonth.TabIndex = 0
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodeNo.Location = New System.Drawing.Point(785, 52)
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(98, 20)
        Me.txtCodeNo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(712, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Code Group"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(886, 38)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Returns of employees qualifying for membership of the Employees' provident Fund ," & _
            " Employees' Pension Fund and Employees' Deposit linked Insurence Fund for the Fi" & _
            "rst Time during the month of"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(712, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Code No."
        '
        'txtEstablishmentAddr
        '
        Me.txtEstablishmentAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstablishmentAddr.Location = New System.Drawing.Point(191, 79)
        Me.txtEstablishmentAddr.Name = "txtEstablishmentAddr"
        Me.txtEstablishmentAddr.Size = New System.Drawing.Size(515, 20)
        Me.txtEstablishmentAddr.TabIndex = 2
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(191, 54)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(515, 20)
        Me.txtEstablishmentName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Address Of Establishment"
        '
        'chklstBranchList
        '
        Me.chklstBranchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chklstBranchList.CheckOnClick = True
        Me.chklstBranchList.FormattingEnabled = True
        Me.chklstBranchList.Items.AddRange(New Object() {"ALL", "Mumbai", "Nagpur", "Pune"})
        Me.chklstBranchList.Location = New System.Drawing.Point(108, 4)
        Me.chklstBranchList.Name = "chklstBranchList"
        Me.chklstBranchList.Size = New System.Drawing.Size(784, 77)
        Me.chklstBranchList.TabIndex = 566
        Me.chklstBranchList.Visible = False
        '
        'txtBranchList
        '
        Me.txtBranchList.BackColor = System.Drawing.Color.White
        Me.txtBranchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchList.ForeColor = System.Drawing.Color.Black
        Me.txtBranchList.Location = New System.Drawing.Point(113, 139)
        Me.txtBranchList.Name = "txtBranchList"
        Me.txtBranchList.ReadOnly = True
        Me.txtBranchList.Size = New System.Drawing.Size(767, 21)
        Me.txtBranchList.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 139)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 15)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "For Branch(es)"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 47)
        Me.Panel1.TabIndex = 1
        '
        'cboChallanList1
        '
        Me.cboChallanList1.FormattingEnabled = True
        Me.cboChallanList1.Location = New System.Drawing.Point(113, 118)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(767, 21)
        Me.cboChallanList1.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(0, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(898, 15)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Form No. 5"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(744, 3)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(125, 15)
        Me.lblStatus.TabIndex = 19
        Me.lblStatus.Text = "Establishment Name "
        Me.lblStatus.Visible = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Navy
        Me.lblDeductorName.Location = New System.Drawing.Point(0, 26)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(895, 18)
        Me.lblDeductorName.TabIndex = 6
        Me.lblDeductorName.Text = "Month"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnNew
        '
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnNew.Location = New System.Drawing.Point(758, 67)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(70, 23)
        Me.btnNew.TabIndex = 561
        Me.btnNew.Text = "&New"
        Me.ToolTip1.SetToolTip(Me.btnNew, "Click here to Prepare New Form No.5")
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdSave.Location = New System.Drawing.Point(758, 93)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(68, 23)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Click here to save Form No.5")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "F.Y."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Month"
        '
        'cmdPreview
        '
        Me.cmdPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPreview.Location = New System.Drawing.Point(688, 93)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(68, 23)
        Me.cmdPreview.TabIndex = 10
        Me.cmdPreview.Text = "Pre&view"
        Me.ToolTip1.SetToolTip(Me.cmdPreview, "Click here to Preview selected Form No. 5")
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPrint.Location = New System.Drawing.Point(615, 93)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(71, 23)
        Me.cmdPrint.TabIndex = 11
        Me.cmdPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Click here to Print selected Form No. 5")
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdClose.Location = New System.Drawing.Point(829, 67)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(68, 23)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Click here to exit from Form No.5")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'cboAY
        '
        Me.cboAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAY.ForeColor = System.Drawing.Color.Black
        Me.cboAY.FormattingEnabled = True
        Me.cboAY.Location = New System.Drawing.Point(113, 51)
        Me.cboAY.Name = "cboAY"
        Me.cboAY.Size = New System.Drawing.Size(124, 21)
        Me.cboAY.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cboAY, "Select F.Y. for which you want to prepare the Form No. 5 Details")
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.ForeColor = System.Drawing.Color.Black
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR", ""})
        Me.cboMonth.Location = New System.Drawing.Point(113, 73)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(124, 21)
        Me.cboMonth.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cboMonth, "Select Month for which you want to prepare the Form No. 5 Details")
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(829, 94)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(68, 23)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click here to Delete selected Form No.5")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.ForeColor = System.Drawing.Color.Black
        Me.cboState.FormattingEnabled = True
        Me.cboState.Location = New System.Drawing.Point(113, 95)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(124, 21)
        Me.cboState.TabIndex = 563
        Me.ToolTip1.SetToolTip(Me.cboState, "Select State  for which you want to prepare the Form No. 5 Details")
        '
        'butFillFromMaster
        '
        Me.butFillFromMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butFillFromMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butFillFromMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butFillFromMaster.ForeColor = System.Drawing.Color.BlueViolet
        Me.butFillFromMaster.Location = New System.Drawing.Point(464, 67)
        Me.butFillFromMaster.Name = "butFillFromMaster"
        Me.butFillFromMaster.Size = New System.Drawing.Size(90, 23)
        Me.butFillFromMaster.TabIndex = 566
        Me.butFillFromMaster.Text = "&Fill From Master"
        Me.ToolTip1.SetToolTip(Me.butFillFromMaster, "Click here to save Form No.5")
        Me.butFillFromMaster.UseVisualStyleBackColor = True
        Me.butFillFromMaster.Visible = False
        '
        'btnCreateFile
        '
        Me.btnCreateFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFile.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCreateFile.Location = New System.Drawing.Point(615, 67)
        Me.btnCreateFile.Name = "btnCreateFile"
        Me.btnCreateFile.Size = New System.Drawing.Size(141, 23)
        Me.btnCreateFile.TabIndex = 583
        Me.btnCreateFile.Text = "&Create File"
        Me.ToolTip1.SetToolTip(Me.btnCreateFile, "Click here to save Form No.5")
        Me.btnCreateFile.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(1291, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Top Margin"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(1291, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Left Margin"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 15)
        Me.Label14.TabIndex = 562
        Me.Label14.Text = "State"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 15)
        Me.Label16.TabIndex = 564
        Me.Label16.Text = "Select Form No. 5"
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(881, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(17, 18)
        Me.Button2.TabIndex = 565
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(247, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 15)
        Me.Label5.TabIndex = 582
        Me.Label5.Text = "Region Office"
        '
        'cboRegionOffice
        '
        Me.cboRegionOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegionOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegionOffice.ForeColor = System.Drawing.Color.Black
        Me.cboRegionOffice.FormattingEnabled = True
        Me.cboRegionOffice.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboRegionOffice.Location = New System.Drawing.Point(335, 95)
        Me.cboRegionOffice.Name = "cboRegionOffice"
        Me.cboRegionOffice.Size = New System.Drawing.Size(123, 21)
        Me.cboRegionOffice.TabIndex = 581
        '
        'frmForm15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.cboChallanList1)
        Me.Controls.Add(Me.btnCreateFile)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboRegionOffice)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtBranchList)
        Me.Controls.Add(Me.butFillFromMaster)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboAY)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmForm15"
        Me.Text = "Form 15"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprEmpInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtSpread.ResumeLayout(False)
        CType(Me.sprEmpInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
