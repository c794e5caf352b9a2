<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormE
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnFillFromSaved = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCAAddress3 = New System.Windows.Forms.TextBox()
        Me.txtCAAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCAAddress = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtWitness1Name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDecarationPlace = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDeclarationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtWitness1Address = New System.Windows.Forms.TextBox()
        Me.txtWitness2Name = New System.Windows.Forms.TextBox()
        Me.txtWitness2Address = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPlaceOfNotice = New System.Windows.Forms.TextBox()
        Me.txtDateOfNotice = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNoticeWitdrawlDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtReferenceNo = New System.Windows.Forms.TextBox()
        Me.txtRefNoticeDate = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPermanentAddress2 = New System.Windows.Forms.TextBox()
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox()
        Me.txtPermanentAddress = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPostWithSerialNo = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.txtDepartment = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHusbandName = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFiilFromSave = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnFillFromSaved)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 560)
        Me.Panel2.TabIndex = 0
        '
        'btnFillFromSaved
        '
        Me.btnFillFromSaved.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromSaved.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSaved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromSaved.ForeColor = System.Drawing.Color.Navy
        Me.btnFillFromSaved.Location = New System.Drawing.Point(896, 5)
        Me.btnFillFromSaved.Name = "btnFillFromSaved"
        Me.btnFillFromSaved.Size = New System.Drawing.Size(110, 22)
        Me.btnFillFromSaved.TabIndex = 0
        Me.btnFillFromSaved.Text = "Fill From Save Data"
        Me.btnFillFromSaved.UseVisualStyleBackColor = False
        Me.btnFillFromSaved.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.txtCAAddress3)
        Me.GroupBox5.Controls.Add(Me.txtCAAddress2)
        Me.GroupBox5.Controls.Add(Me.txtCAAddress)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(6, 443)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1001, 106)
        Me.GroupBox5.TabIndex = 27
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Controling Authority"
        '
        'txtCAAddress3
        '
        Me.txtCAAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress3.Location = New System.Drawing.Point(267, 70)
        Me.txtCAAddress3.Name = "txtCAAddress3"
        Me.txtCAAddress3.Size = New System.Drawing.Size(260, 21)
        Me.txtCAAddress3.TabIndex = 30
        '
        'txtCAAddress2
        '
        Me.txtCAAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress2.Location = New System.Drawing.Point(267, 45)
        Me.txtCAAddress2.Name = "txtCAAddress2"
        Me.txtCAAddress2.Size = New System.Drawing.Size(260, 21)
        Me.txtCAAddress2.TabIndex = 29
        '
        'txtCAAddress
        '
        Me.txtCAAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress.Location = New System.Drawing.Point(267, 20)
        Me.txtCAAddress.Name = "txtCAAddress"
        Me.txtCAAddress.Size = New System.Drawing.Size(260, 21)
        Me.txtCAAddress.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(14, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(172, 15)
        Me.Label16.TabIndex = 117
        Me.Label16.Text = "Address of Controling Authority"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress3)
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress2)
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentAddress)
        Me.GroupBox4.Controls.Add(Me.txtEmployerName)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(6, 177)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 125)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Employer Details"
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(267, 102)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(260, 21)
        Me.txtEstablishmentAddress3.TabIndex = 13
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(267, 76)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(260, 21)
        Me.txtEstablishmentAddress2.TabIndex = 12
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(267, 50)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(260, 21)
        Me.txtEstablishmentAddress.TabIndex = 11
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(267, 24)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(260, 21)
        Me.txtEmployerName.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(11, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 15)
        Me.Label14.TabIndex = 117
        Me.Label14.Text = "Address of Employer"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 15)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "Name of Employer"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Name)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtDecarationPlace)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtDeclarationDate)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Address)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Name)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Address)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(6, 307)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1001, 131)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Declaration by Witnesses"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(11, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Name of Witness 1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(536, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 15)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "Address of Witness 2"
        '
        'txtWitness1Name
        '
        Me.txtWitness1Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness1Name.Location = New System.Drawing.Point(267, 25)
        Me.txtWitness1Name.Name = "txtWitness1Name"
        Me.txtWitness1Name.Size = New System.Drawing.Size(260, 21)
        Me.txtWitness1Name.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(536, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 15)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Name of Witness 2"
        '
        'txtDecarationPlace
        '
        Me.txtDecarationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDecarationPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecarationPlace.Location = New System.Drawing.Point(267, 98)
        Me.txtDecarationPlace.Name = "txtDecarationPlace"
        Me.txtDecarationPlace.Size = New System.Drawing.Size(128, 21)
        Me.txtDecarationPlace.TabIndex = 25
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(538, 100)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 15)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Date"
        '
        'txtDeclarationDate
        '
        Me.txtDeclarationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclarationDate.Location = New System.Drawing.Point(746, 95)
        Me.txtDeclarationDate.Mask = "##/##/####"
        Me.txtDeclarationDate.Name = "txtDeclarationDate"
        Me.txtDeclarationDate.Size = New System.Drawing.Size(100, 21)
        Me.txtDeclarationDate.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(11, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Address of Witness 1"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(14, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 15)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Place"
        '
        'txtWitness1Address
        '
        Me.txtWitness1Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness1Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness1Address.Location = New System.Drawing.Point(267, 51)
        Me.txtWitness1Address.MaxLength = 100
        Me.txtWitness1Address.Multiline = True
        Me.txtWitness1Address.Name = "txtWitness1Address"
        Me.txtWitness1Address.Size = New System.Drawing.Size(260, 42)
        Me.txtWitness1Address.TabIndex = 22
        '
        'txtWitness2Name
        '
        Me.txtWitness2Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Name.Location = New System.Drawing.Point(746, 23)
        Me.txtWitness2Name.Name = "txtWitness2Name"
        Me.txtWitness2Name.Size = New System.Drawing.Size(249, 21)
        Me.txtWitness2Name.TabIndex = 23
        '
        'txtWitness2Address
        '
        Me.txtWitness2Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Address.Location = New System.Drawing.Point(746, 49)
        Me.txtWitness2Address.MaxLength = 100
        Me.txtWitness2Address.Multiline = True
        Me.txtWitness2Address.Name = "txtWitness2Address"
        Me.txtWitness2Address.Size = New System.Drawing.Size(249, 42)
        Me.txtWitness2Address.TabIndex = 24
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtPlaceOfNotice)
        Me.GroupBox2.Controls.Add(Me.txtDateOfNotice)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtNoticeWitdrawlDate)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.txtReferenceNo)
        Me.GroupBox2.Controls.Add(Me.txtRefNoticeDate)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(536, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(471, 125)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Notice Details"
        '
        'txtPlaceOfNotice
        '
        Me.txtPlaceOfNotice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaceOfNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaceOfNotice.Location = New System.Drawing.Point(306, 97)
        Me.txtPlaceOfNotice.Name = "txtPlaceOfNotice"
        Me.txtPlaceOfNotice.Size = New System.Drawing.Size(159, 21)
        Me.txtPlaceOfNotice.TabIndex = 19
        '
        'txtDateOfNotice
        '
        Me.txtDateOfNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfNotice.Location = New System.Drawing.Point(49, 97)
        Me.txtDateOfNotice.Mask = "##/##/####"
        Me.txtDateOfNotice.Name = "txtDateOfNotice"
        Me.txtDateOfNotice.Size = New System.Drawing.Size(77, 21)
        Me.txtDateOfNotice.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(213, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 15)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "Place"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(7, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 15)
        Me.Label18.TabIndex = 116
        Me.Label18.Text = "Date "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(292, 15)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "Date of recording Notice under above Reference No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 15)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "Date of Withdrawl of Notice"
        '
        'txtNoticeWitdrawlDate
        '
        Me.txtNoticeWitdrawlDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoticeWitdrawlDate.Location = New System.Drawing.Point(306, 19)
        Me.txtNoticeWitdrawlDate.Mask = "00/00/0000"
        Me.txtNoticeWitdrawlDate.Name = "txtNoticeWitdrawlDate"
        Me.txtNoticeWitdrawlDate.Size = New System.Drawing.Size(159, 21)
        Me.txtNoticeWitdrawlDate.TabIndex = 15
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(6, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(86, 15)
        Me.Label40.TabIndex = 106
        Me.Label40.Text = "Reference No."
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNo.Location = New System.Drawing.Point(306, 44)
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(159, 21)
        Me.txtReferenceNo.TabIndex = 16
        '
        'txtRefNoticeDate
        '
        Me.txtRefNoticeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefNoticeDate.Location = New System.Drawing.Point(306, 71)
        Me.txtRefNoticeDate.Mask = "##/##/####"
        Me.txtRefNoticeDate.Name = "txtRefNoticeDate"
        Me.txtRefNoticeDate.Size = New System.Drawing.Size(159, 21)
        Me.txtRefNoticeDate.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtPermanentAddress2)
        Me.GroupBox1.Controls.Add(Me.cboEmployeeName)
        Me.GroupBox1.Controls.Add(Me.txtPermanentAddress)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPostWithSerialNo)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox1.Controls.Add(Me.txtDepartment)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtHusbandName)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(6, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1001, 145)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Details of Employee"
        '
        'txtPermanentAddress2
        '
        Me.txtPermanentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentAddress2.Location = New System.Drawing.Point(746, 57)
        Me.txtPermanentAddress2.Name = "txtPermanentAddress2"
        Me.txtPermanentAddress2.Size = New System.Drawing.Size(249, 21)
        Me.txtPermanentAddress2.TabIndex = 7
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Location = New System.Drawing.Point(267, 61)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(258, 23)
        Me.cboEmployeeName.TabIndex = 3
        '
        'txtPermanentAddress
        '
        Me.txtPermanentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPermanentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPermanentAddress.Location = New System.Drawing.Point(746, 31)
        Me.txtPermanentAddress.Name = "txtPermanentAddress"
        Me.txtPermanentAddress.Size = New System.Drawing.Size(249, 21)
        Me.txtPermanentAddress.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(530, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 15)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Permanent Address of Employee"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(530, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 15)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Name of Husband of Employee"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Name of the female employee"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(11, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(245, 38)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Name or description of establishment where employed"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(252, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Department/Branch/Section where employed"
        '
        'txtPostWithSerialNo
        '
        Me.txtPostWithSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostWithSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostWithSerialNo.Location = New System.Drawing.Point(267, 87)
        Me.txtPostWithSerialNo.Name = "txtPostWithSerialNo"
        Me.txtPostWithSerialNo.Size = New System.Drawing.Size(257, 21)
        Me.txtPostWithSerialNo.TabIndex = 4
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(267, 24)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(258, 21)
        Me.txtEstablishmentName.TabIndex = 2
        '
        'txtDepartment
        '
        Me.txtDepartment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartment.Location = New System.Drawing.Point(267, 113)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(257, 21)
        Me.txtDepartment.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(11, 92)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(223, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Post held with Ticket or Serial No., if any"
        '
        'txtHusbandName
        '
        Me.txtHusbandName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHusbandName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHusbandName.Location = New System.Drawing.Point(746, 84)
        Me.txtHusbandName.Name = "txtHusbandName"
        Me.txtHusbandName.Size = New System.Drawing.Size(249, 21)
        Me.txtHusbandName.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFiilFromSave)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 87)
        Me.Panel1.TabIndex = 31
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(396, 46)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(157, 15)
        Me.lblFiilFromSave.TabIndex = 42
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(895, 56)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 35
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(831, 56)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(61, 23)
        Me.btnPrint.TabIndex = 34
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(953, 56)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(53, 23)
        Me.btnClose.TabIndex = 36
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(770, 56)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(58, 23)
        Me.btnPreview.TabIndex = 33
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(714, 56)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(53, 23)
        Me.btnSave.TabIndex = 32
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(269, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(402, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "[Notice of Withdrawal of Notice for excluding Husband from Family]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(429, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘E’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFormE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 647)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormE"
        Me.Text = "Form-E (Notice of Withdrawal of Notice for excluding Husband from Family)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtWitness2Address As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness2Name As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness1Name As System.Windows.Forms.TextBox
    Friend WithEvents txtHusbandName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDeclarationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDecarationPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents txtPostWithSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness1Address As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNoticeWitdrawlDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtRefNoticeDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPermanentAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPlaceOfNotice As System.Windows.Forms.TextBox
    Friend WithEvents txtDateOfNotice As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPermanentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFillFromSaved As System.Windows.Forms.Button
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
End Class
