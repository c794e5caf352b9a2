Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormF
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
        Dim TipAppearance70 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType134 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType135 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType136 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType137 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.sprNominee = New FarPoint.Win.Spread.FpSpread()
        Me.sprNominee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnFillFromSaved = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtAckDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtFiledDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtAckPlace = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.txtReferenceNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCertificateDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNameofEstablishment = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDecarationPlace = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDeclarationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtWitness1Address = New System.Windows.Forms.TextBox()
        Me.txtWitness1Name = New System.Windows.Forms.TextBox()
        Me.txtWitness2Name = New System.Windows.Forms.TextBox()
        Me.txtWitness2Address = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox()
        Me.txtExcludingEmployeeHusbandDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtStamentPlace = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStatemetDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtVillage = New System.Windows.Forms.TextBox()
        Me.txtThana = New System.Windows.Forms.TextBox()
        Me.txtSubDivision = New System.Windows.Forms.TextBox()
        Me.txtPostOffice = New System.Windows.Forms.TextBox()
        Me.txtDistrict = New System.Windows.Forms.TextBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cboReligen = New System.Windows.Forms.ComboBox()
        Me.txtAppointmentDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.cboMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtDepartment = New System.Windows.Forms.TextBox()
        Me.txtPostWithSerialNo = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFiilFromSave = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.sprNominee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprNominee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.btnFillFromSaved)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1011, 624)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.sprNominee)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(11, 204)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(964, 133)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Nominee(s) Details"
        '
        'sprNominee
        '
        Me.sprNominee.About = "3.0.2004.2005"
        Me.sprNominee.AccessibleDescription = "sprNominee, Sheet1, Row 0, Column 0, "
        Me.sprNominee.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprNominee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNominee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprNominee.Location = New System.Drawing.Point(10, 20)
        Me.sprNominee.Name = "sprNominee"
        Me.sprNominee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprNominee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprNominee_Sheet1})
        Me.sprNominee.Size = New System.Drawing.Size(944, 107)
        Me.sprNominee.TabIndex = 20
        TipAppearance70.BackColor = System.Drawing.SystemColors.Info
        TipAppearance70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance70.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprNominee.TextTipAppearance = TipAppearance70
        Me.sprNominee.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprNominee_Sheet1
        '
        Me.sprNominee_Sheet1.Reset()
        Me.sprNominee_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprNominee_Sheet1.ColumnCount = 5
        Me.sprNominee_Sheet1.RowCount = 3
        Me.sprNominee_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, True)
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name of Nominee"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address of Nominee"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Relationship with the Employee"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Age of Nominee"
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Proportion by which the gratuity will be shared"
        Me.sprNominee_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNominee_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprNominee_Sheet1.Columns.Get(0).CellType = TextCellType134
        Me.sprNominee_Sheet1.Columns.Get(0).Label = "Name of Nominee"
        Me.sprNominee_Sheet1.Columns.Get(0).Width = 205.0!
        Me.sprNominee_Sheet1.Columns.Get(1).CellType = TextCellType135
        Me.sprNominee_Sheet1.Columns.Get(1).Label = "Address of Nominee"
        Me.sprNominee_Sheet1.Columns.Get(1).Width = 230.0!
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Editable = True
        Me.sprNominee_Sheet1.Columns.Get(2).CellType = ComboBoxCellType11
        Me.sprNominee_Sheet1.Columns.Get(2).Label = "Relationship with the Employee"
        Me.sprNominee_Sheet1.Columns.Get(2).Width = 143.0!
        TextCellType136.MaxLength = 3
        Me.sprNominee_Sheet1.Columns.Get(3).CellType = TextCellType136
        Me.sprNominee_Sheet1.Columns.Get(3).Label = "Age of Nominee"
        Me.sprNominee_Sheet1.Columns.Get(3).Width = 84.0!
        TextCellType137.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        Me.sprNominee_Sheet1.Columns.Get(4).CellType = TextCellType137
        Me.sprNominee_Sheet1.Columns.Get(4).Label = "Proportion by which the gratuity will be shared"
        Me.sprNominee_Sheet1.Columns.Get(4).Width = 249.0!
        Me.sprNominee_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprNominee_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.RowHeader.Columns.Get(0).Width = 31.0!
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprNominee_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprNominee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprNominee_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprNominee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnFillFromSaved
        '
        Me.btnFillFromSaved.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromSaved.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSaved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromSaved.ForeColor = System.Drawing.Color.Navy
        Me.btnFillFromSaved.Location = New System.Drawing.Point(864, 5)
        Me.btnFillFromSaved.Name = "btnFillFromSaved"
        Me.btnFillFromSaved.Size = New System.Drawing.Size(109, 22)
        Me.btnFillFromSaved.TabIndex = 0
        Me.btnFillFromSaved.Text = "Fill From Save Data"
        Me.btnFillFromSaved.UseVisualStyleBackColor = False
        Me.btnFillFromSaved.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.txtAckDate)
        Me.GroupBox5.Controls.Add(Me.txtFiledDate)
        Me.GroupBox5.Controls.Add(Me.txtAckPlace)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(11, 554)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(964, 45)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Acknowledgement by the employee"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(331, 15)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "Date on which duplicate copy of nomination filed is received"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(478, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 15)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Place"
        '
        'txtAckDate
        '
        Me.txtAckDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckDate.Location = New System.Drawing.Point(840, 16)
        Me.txtAckDate.Mask = "00/00/0000"
        Me.txtAckDate.Name = "txtAckDate"
        Me.txtAckDate.Size = New System.Drawing.Size(112, 21)
        Me.txtAckDate.TabIndex = 39
        '
        'txtFiledDate
        '
        Me.txtFiledDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiledDate.Location = New System.Drawing.Point(384, 18)
        Me.txtFiledDate.Mask = "00/00/0000"
        Me.txtFiledDate.Name = "txtFiledDate"
        Me.txtFiledDate.Size = New System.Drawing.Size(79, 21)
        Me.txtFiledDate.TabIndex = 37
        '
        'txtAckPlace
        '
        Me.txtAckPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckPlace.Location = New System.Drawing.Point(661, 16)
        Me.txtAckPlace.Name = "txtAckPlace"
        Me.txtAckPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtAckPlace.TabIndex = 38
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(780, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 159
        Me.Label30.Text = "Date"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress3)
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress2)
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress)
        Me.GroupBox4.Controls.Add(Me.txtReferenceNo)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtCertificateDate)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtNameofEstablishment)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtEmployerDesignation)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(11, 454)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(964, 99)
        Me.GroupBox4.TabIndex = 28
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Certificate by the employer"
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(661, 67)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(291, 21)
        Me.txtEstablishmentAddress3.TabIndex = 32
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(661, 41)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(291, 21)
        Me.txtEstablishmentAddress2.TabIndex = 31
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(661, 15)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(291, 21)
        Me.txtEstablishmentAddress.TabIndex = 30
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNo.Location = New System.Drawing.Point(158, 71)
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(181, 21)
        Me.txtReferenceNo.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(7, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 15)
        Me.Label10.TabIndex = 183
        Me.Label10.Text = "Reference No."
        '
        'txtCertificateDate
        '
        Me.txtCertificateDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateDate.Location = New System.Drawing.Point(384, 70)
        Me.txtCertificateDate.Mask = "00/00/0000"
        Me.txtCertificateDate.Name = "txtCertificateDate"
        Me.txtCertificateDate.Size = New System.Drawing.Size(81, 21)
        Me.txtCertificateDate.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(345, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 15)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = "Date"
        '
        'txtNameofEstablishment
        '
        Me.txtNameofEstablishment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameofEstablishment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameofEstablishment.Location = New System.Drawing.Point(158, 19)
        Me.txtNameofEstablishment.Name = "txtNameofEstablishment"
        Me.txtNameofEstablishment.Size = New System.Drawing.Size(305, 21)
        Me.txtNameofEstablishment.TabIndex = 29
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(7, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(135, 15)
        Me.Label24.TabIndex = 85
        Me.Label24.Text = "Name of Establishment"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(479, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(145, 15)
        Me.Label11.TabIndex = 181
        Me.Label11.Text = "Address of Establishment"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 15)
        Me.Label12.TabIndex = 182
        Me.Label12.Text = "Designation of Employer"
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(158, 46)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(305, 21)
        Me.txtEmployerDesignation.TabIndex = 33
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtDecarationPlace)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtDeclarationDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Address)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Name)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Name)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Address)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(11, 338)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(964, 115)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Declaration by Witnesses"
        '
        'txtDecarationPlace
        '
        Me.txtDecarationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDecarationPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecarationPlace.Location = New System.Drawing.Point(158, 90)
        Me.txtDecarationPlace.Name = "txtDecarationPlace"
        Me.txtDecarationPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtDecarationPlace.TabIndex = 26
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(478, 90)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 15)
        Me.Label29.TabIndex = 184
        Me.Label29.Text = "Date"
        '
        'txtDeclarationDate
        '
        Me.txtDeclarationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclarationDate.Location = New System.Drawing.Point(661, 88)
        Me.txtDeclarationDate.Mask = "##/##/####"
        Me.txtDeclarationDate.Name = "txtDeclarationDate"
        Me.txtDeclarationDate.Size = New System.Drawing.Size(100, 21)
        Me.txtDeclarationDate.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 15)
        Me.Label3.TabIndex = 183
        Me.Label3.Text = "Place"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(7, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(110, 15)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "Name of Witness 1"
        '
        'txtWitness1Address
        '
        Me.txtWitness1Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness1Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness1Address.Location = New System.Drawing.Point(158, 45)
        Me.txtWitness1Address.Multiline = True
        Me.txtWitness1Address.Name = "txtWitness1Address"
        Me.txtWitness1Address.Size = New System.Drawing.Size(305, 42)
        Me.txtWitness1Address.TabIndex = 23
        '
        'txtWitness1Name
        '
        Me.txtWitness1Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness1Name.Location = New System.Drawing.Point(158, 20)
        Me.txtWitness1Name.Name = "txtWitness1Name"
        Me.txtWitness1Name.Size = New System.Drawing.Size(305, 21)
        Me.txtWitness1Name.TabIndex = 22
        '
        'txtWitness2Name
        '
        Me.txtWitness2Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Name.Location = New System.Drawing.Point(661, 18)
        Me.txtWitness2Name.Name = "txtWitness2Name"
        Me.txtWitness2Name.Size = New System.Drawing.Size(293, 21)
        Me.txtWitness2Name.TabIndex = 24
        '
        'txtWitness2Address
        '
        Me.txtWitness2Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Address.Location = New System.Drawing.Point(661, 43)
        Me.txtWitness2Address.Multiline = True
        Me.txtWitness2Address.Name = "txtWitness2Address"
        Me.txtWitness2Address.Size = New System.Drawing.Size(293, 42)
        Me.txtWitness2Address.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(478, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 15)
        Me.Label6.TabIndex = 178
        Me.Label6.Text = "Name of Witness 2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(7, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 179
        Me.Label8.Text = "Address of Witness 1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(478, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 15)
        Me.Label13.TabIndex = 180
        Me.Label13.Text = "Address of Witness 2"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cboEmployeeName)
        Me.GroupBox2.Controls.Add(Me.txtExcludingEmployeeHusbandDate)
        Me.GroupBox2.Controls.Add(Me.txtStamentPlace)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtStatemetDate)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.cboReligen)
        Me.GroupBox2.Controls.Add(Me.txtAppointmentDate)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.cboSex)
        Me.GroupBox2.Controls.Add(Me.cboMaritalStatus)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.txtDepartment)
        Me.GroupBox2.Controls.Add(Me.txtPostWithSerialNo)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(964, 195)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Statement And Address Details"
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Location = New System.Drawing.Point(263, 30)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(203, 23)
        Me.cboEmployeeName.TabIndex = 2
        '
        'txtExcludingEmployeeHusbandDate
        '
        Me.txtExcludingEmployeeHusbandDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcludingEmployeeHusbandDate.Location = New System.Drawing.Point(864, 43)
        Me.txtExcludingEmployeeHusbandDate.Mask = "##/##/####"
        Me.txtExcludingEmployeeHusbandDate.Name = "txtExcludingEmployeeHusbandDate"
        Me.txtExcludingEmployeeHusbandDate.Size = New System.Drawing.Size(88, 21)
        Me.txtExcludingEmployeeHusbandDate.TabIndex = 9
        Me.txtExcludingEmployeeHusbandDate.Visible = False
        '
        'txtStamentPlace
        '
        Me.txtStamentPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStamentPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStamentPlace.Location = New System.Drawing.Point(783, 166)
        Me.txtStamentPlace.Name = "txtStamentPlace"
        Me.txtStamentPlace.Size = New System.Drawing.Size(169, 21)
        Me.txtStamentPlace.TabIndex = 18
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(478, 46)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(334, 15)
        Me.Label35.TabIndex = 165
        Me.Label35.Text = "Date of excluding Employee's husband from family by notice"
        Me.Label35.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(7, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Name of Employee"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(717, 169)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "Place"
        '
        'txtStatemetDate
        '
        Me.txtStatemetDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatemetDate.Location = New System.Drawing.Point(552, 167)
        Me.txtStatemetDate.Mask = "##/##/####"
        Me.txtStatemetDate.Name = "txtStatemetDate"
        Me.txtStatemetDate.Size = New System.Drawing.Size(73, 21)
        Me.txtStatemetDate.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(478, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 15)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Date"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.txtVillage)
        Me.GroupBox7.Controls.Add(Me.txtThana)
        Me.GroupBox7.Controls.Add(Me.txtSubDivision)
        Me.GroupBox7.Controls.Add(Me.txtPostOffice)
        Me.GroupBox7.Controls.Add(Me.txtDistrict)
        Me.GroupBox7.Controls.Add(Me.cboState)
        Me.GroupBox7.Controls.Add(Me.Label65)
        Me.GroupBox7.Controls.Add(Me.Label64)
        Me.GroupBox7.Controls.Add(Me.Label63)
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Controls.Add(Me.Label60)
        Me.GroupBox7.Controls.Add(Me.Label61)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox7.Location = New System.Drawing.Point(475, 63)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(483, 99)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Permanent Address."
        '
        'txtVillage
        '
        Me.txtVillage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVillage.Location = New System.Drawing.Point(77, 21)
        Me.txtVillage.Name = "txtVillage"
        Me.txtVillage.Size = New System.Drawing.Size(151, 21)
        Me.txtVillage.TabIndex = 11
        '
        'txtThana
        '
        Me.txtThana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtThana.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThana.Location = New System.Drawing.Point(308, 21)
        Me.txtThana.Name = "txtThana"
        Me.txtThana.Size = New System.Drawing.Size(169, 21)
        Me.txtThana.TabIndex = 12
        '
        'txtSubDivision
        '
        Me.txtSubDivision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubDivision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubDivision.Location = New System.Drawing.Point(77, 46)
        Me.txtSubDivision.Name = "txtSubDivision"
        Me.txtSubDivision.Size = New System.Drawing.Size(151, 21)
        Me.txtSubDivision.TabIndex = 13
        '
        'txtPostOffice
        '
        Me.txtPostOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostOffice.Location = New System.Drawing.Point(308, 46)
        Me.txtPostOffice.Name = "txtPostOffice"
        Me.txtPostOffice.Size = New System.Drawing.Size(169, 21)
        Me.txtPostOffice.TabIndex = 14
        '
        'txtDistrict
        '
        Me.txtDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrict.Location = New System.Drawing.Point(77, 71)
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.Size = New System.Drawing.Size(151, 21)
        Me.txtDistrict.TabIndex = 15
        '
        'cboState
        '
        Me.cboState.DropDownHeight = 100
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.IntegralHeight = False
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        Me.cboState.Location = New System.Drawing.Point(308, 71)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(171, 23)
        Me.cboState.TabIndex = 16
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(242, 77)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(35, 15)
        Me.Label65.TabIndex = 134
        Me.Label65.Text = "State"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(3, 73)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(44, 15)
        Me.Label64.TabIndex = 133
        Me.Label64.Text = "District"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(3, 48)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(74, 15)
        Me.Label63.TabIndex = 132
        Me.Label63.Text = "Sub-division"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(242, 27)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(42, 15)
        Me.Label62.TabIndex = 131
        Me.Label62.Text = "Thana"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(3, 23)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(44, 15)
        Me.Label60.TabIndex = 129
        Me.Label60.Text = "Village"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(242, 52)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(65, 15)
        Me.Label61.TabIndex = 130
        Me.Label61.Text = "Post Office"
        '
        'cboReligen
        '
        Me.cboReligen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReligen.FormattingEnabled = True
        Me.cboReligen.Location = New System.Drawing.Point(263, 84)
        Me.cboReligen.Name = "cboReligen"
        Me.cboReligen.Size = New System.Drawing.Size(203, 23)
        Me.cboReligen.TabIndex = 4
        '
        'txtAppointmentDate
        '
        Me.txtAppointmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppointmentDate.Location = New System.Drawing.Point(864, 20)
        Me.txtAppointmentDate.Mask = "##/##/####"
        Me.txtAppointmentDate.Name = "txtAppointmentDate"
        Me.txtAppointmentDate.Size = New System.Drawing.Size(88, 21)
        Me.txtAppointmentDate.TabIndex = 8
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(7, 60)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(28, 15)
        Me.Label53.TabIndex = 122
        Me.Label53.Text = "Sex"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(6, 87)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 15)
        Me.Label54.TabIndex = 123
        Me.Label54.Text = "Religion"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(6, 115)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(246, 15)
        Me.Label55.TabIndex = 124
        Me.Label55.Text = "Whether unmarried/married/widow/widower"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(6, 140)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(252, 15)
        Me.Label56.TabIndex = 125
        Me.Label56.Text = "Department/Branch/Section where employed"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(7, 165)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(223, 15)
        Me.Label57.TabIndex = 126
        Me.Label57.Text = "Post held with Ticket or Serial No., if any"
        '
        'cboSex
        '
        Me.cboSex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSex.FormattingEnabled = True
        Me.cboSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboSex.Location = New System.Drawing.Point(263, 57)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(72, 23)
        Me.cboSex.TabIndex = 3
        '
        'cboMaritalStatus
        '
        Me.cboMaritalStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaritalStatus.FormattingEnabled = True
        Me.cboMaritalStatus.Items.AddRange(New Object() {"Married", "Unmarried", "Widow", "Widower"})
        Me.cboMaritalStatus.Location = New System.Drawing.Point(263, 112)
        Me.cboMaritalStatus.Name = "cboMaritalStatus"
        Me.cboMaritalStatus.Size = New System.Drawing.Size(203, 23)
        Me.cboMaritalStatus.TabIndex = 5
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(478, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(121, 15)
        Me.Label58.TabIndex = 127
        Me.Label58.Text = "Date of appointment."
        '
        'txtDepartment
        '
        Me.txtDepartment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartment.Location = New System.Drawing.Point(263, 138)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(201, 21)
        Me.txtDepartment.TabIndex = 6
        '
        'txtPostWithSerialNo
        '
        Me.txtPostWithSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostWithSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostWithSerialNo.Location = New System.Drawing.Point(263, 163)
        Me.txtPostWithSerialNo.Name = "txtPostWithSerialNo"
        Me.txtPostWithSerialNo.Size = New System.Drawing.Size(200, 21)
        Me.txtPostWithSerialNo.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFiilFromSave)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1011, 58)
        Me.Panel1.TabIndex = 40
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(406, 40)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(139, 13)
        Me.lblFiilFromSave.TabIndex = 42
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(863, 29)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 44
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(441, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "[Nomination]"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(808, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(53, 23)
        Me.btnPrint.TabIndex = 43
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(920, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(53, 23)
        Me.btnClose.TabIndex = 45
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(746, 29)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(60, 23)
        Me.btnPreview.TabIndex = 42
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(688, 29)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(56, 23)
        Me.btnSave.TabIndex = 41
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(424, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘F’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFormF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 682)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormF"
        Me.Text = "Form-F( Nomination)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.sprNominee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprNominee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents sprNominee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprNominee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtAckDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFiledDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAckPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNameofEstablishment As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtWitness1Address As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness1Name As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness2Name As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness2Address As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAppointmentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents cboMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtDistrict As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents txtPostOffice As System.Windows.Forms.TextBox
    Friend WithEvents txtPostWithSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubDivision As System.Windows.Forms.TextBox
    Friend WithEvents txtVillage As System.Windows.Forms.TextBox
    Friend WithEvents txtThana As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtExcludingEmployeeHusbandDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReligen As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDecarationPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDeclarationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCertificateDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStatemetDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStamentPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFillFromSaved As System.Windows.Forms.Button
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
End Class
