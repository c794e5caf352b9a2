<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormH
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDeclarationPlace = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDeclarationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtWitness1Address = New System.Windows.Forms.TextBox()
        Me.txtWitness1Name = New System.Windows.Forms.TextBox()
        Me.txtWitness2Name = New System.Windows.Forms.TextBox()
        Me.txtWitness2Address = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtForm = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtAckDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtFiledDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCertificateDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtEmpReferenceNo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtEmployeeAddress = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtStamentPlace = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtStatemetDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAppointmentDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cboReligen = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.cboMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.txtDepartment = New System.Windows.Forms.TextBox()
        Me.txtPostWithSerialNo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboPrefix = New System.Windows.Forms.ComboBox()
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtModificationDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtRecordedNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtNomineeFiledDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtModification = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtRecordingDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtReferenceNo = New System.Windows.Forms.TextBox()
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
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1011, 604)
        Me.Panel2.TabIndex = 0
        '
        'btnFillFromSaved
        '
        Me.btnFillFromSaved.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromSaved.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSaved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromSaved.ForeColor = System.Drawing.Color.Navy
        Me.btnFillFromSaved.Location = New System.Drawing.Point(864, 1)
        Me.btnFillFromSaved.Name = "btnFillFromSaved"
        Me.btnFillFromSaved.Size = New System.Drawing.Size(110, 22)
        Me.btnFillFromSaved.TabIndex = 0
        Me.btnFillFromSaved.Text = "Fill From Save Data"
        Me.btnFillFromSaved.UseVisualStyleBackColor = False
        Me.btnFillFromSaved.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtDeclarationPlace)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtDeclarationDate)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Address)
        Me.GroupBox3.Controls.Add(Me.txtWitness1Name)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Name)
        Me.GroupBox3.Controls.Add(Me.txtWitness2Address)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(5, 315)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(971, 113)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Declaration by Witnesses"
        '
        'txtDeclarationPlace
        '
        Me.txtDeclarationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeclarationPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclarationPlace.Location = New System.Drawing.Point(158, 88)
        Me.txtDeclarationPlace.Name = "txtDeclarationPlace"
        Me.txtDeclarationPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtDeclarationPlace.TabIndex = 25
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(478, 90)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 15)
        Me.Label29.TabIndex = 188
        Me.Label29.Text = "Date"
        '
        'txtDeclarationDate
        '
        Me.txtDeclarationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclarationDate.Location = New System.Drawing.Point(631, 88)
        Me.txtDeclarationDate.Mask = "##/##/####"
        Me.txtDeclarationDate.Name = "txtDeclarationDate"
        Me.txtDeclarationDate.Size = New System.Drawing.Size(86, 21)
        Me.txtDeclarationDate.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(7, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 15)
        Me.Label16.TabIndex = 187
        Me.Label16.Text = "Place"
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
        Me.txtWitness1Address.Size = New System.Drawing.Size(305, 40)
        Me.txtWitness1Address.TabIndex = 22
        '
        'txtWitness1Name
        '
        Me.txtWitness1Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness1Name.Location = New System.Drawing.Point(158, 20)
        Me.txtWitness1Name.Name = "txtWitness1Name"
        Me.txtWitness1Name.Size = New System.Drawing.Size(305, 21)
        Me.txtWitness1Name.TabIndex = 21
        '
        'txtWitness2Name
        '
        Me.txtWitness2Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Name.Location = New System.Drawing.Point(631, 18)
        Me.txtWitness2Name.Name = "txtWitness2Name"
        Me.txtWitness2Name.Size = New System.Drawing.Size(254, 21)
        Me.txtWitness2Name.TabIndex = 23
        '
        'txtWitness2Address
        '
        Me.txtWitness2Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitness2Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitness2Address.Location = New System.Drawing.Point(631, 43)
        Me.txtWitness2Address.Multiline = True
        Me.txtWitness2Address.Name = "txtWitness2Address"
        Me.txtWitness2Address.Size = New System.Drawing.Size(254, 40)
        Me.txtWitness2Address.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(478, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 15)
        Me.Label17.TabIndex = 178
        Me.Label17.Text = "Name of Witness 2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(7, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 15)
        Me.Label18.TabIndex = 179
        Me.Label18.Text = "Address of Witness 1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(478, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 15)
        Me.Label20.TabIndex = 180
        Me.Label20.Text = "Address of Witness 2"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtForm)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.txtAckDate)
        Me.GroupBox5.Controls.Add(Me.txtFiledDate)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(5, 522)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(971, 72)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Acknowledgement by the employee"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(569, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 15)
        Me.Label4.TabIndex = 181
        Me.Label4.Text = "duly certified by the employer."
        '
        'txtForm
        '
        Me.txtForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForm.Location = New System.Drawing.Point(309, 22)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.Size = New System.Drawing.Size(82, 21)
        Me.txtForm.TabIndex = 36
        Me.txtForm.Text = " H"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(478, 21)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "Received the duplicate copy of the nomination in Form                              filed by me on  "
        '
        'txtAckDate
        '
        Me.txtAckDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckDate.Location = New System.Drawing.Point(158, 47)
        Me.txtAckDate.Mask = "00/00/0000"
        Me.txtAckDate.Name = "txtAckDate"
        Me.txtAckDate.Size = New System.Drawing.Size(87, 21)
        Me.txtAckDate.TabIndex = 38
        '
        'txtFiledDate
        '
        Me.txtFiledDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiledDate.Location = New System.Drawing.Point(483, 22)
        Me.txtFiledDate.Mask = "00/00/0000"
        Me.txtFiledDate.Name = "txtFiledDate"
        Me.txtFiledDate.Size = New System.Drawing.Size(79, 21)
        Me.txtFiledDate.TabIndex = 37
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(6, 47)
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
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtCertificateDate)
        Me.GroupBox4.Controls.Add(Me.txtEmpReferenceNo)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtEmployerDesignation)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(5, 428)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(971, 95)
        Me.GroupBox4.TabIndex = 27
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Certificate by the employer"
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(631, 67)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(254, 21)
        Me.txtEstablishmentAddress3.TabIndex = 31
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(631, 41)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(254, 21)
        Me.txtEstablishmentAddress2.TabIndex = 30
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(631, 15)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(254, 21)
        Me.txtEstablishmentAddress.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(344, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 15)
        Me.Label22.TabIndex = 182
        Me.Label22.Text = "Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(349, 622)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 192
        Me.Label3.Text = "Date"
        '
        'txtCertificateDate
        '
        Me.txtCertificateDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateDate.Location = New System.Drawing.Point(379, 71)
        Me.txtCertificateDate.Mask = "00/00/0000"
        Me.txtCertificateDate.Name = "txtCertificateDate"
        Me.txtCertificateDate.Size = New System.Drawing.Size(86, 21)
        Me.txtCertificateDate.TabIndex = 34
        '
        'txtEmpReferenceNo
        '
        Me.txtEmpReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpReferenceNo.Location = New System.Drawing.Point(158, 70)
        Me.txtEmpReferenceNo.Name = "txtEmpReferenceNo"
        Me.txtEmpReferenceNo.Size = New System.Drawing.Size(183, 21)
        Me.txtEmpReferenceNo.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 73)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(145, 15)
        Me.Label21.TabIndex = 191
        Me.Label21.Text = "Employer's reference No."
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(158, 19)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(305, 21)
        Me.txtEstablishmentName.TabIndex = 28
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(7, 24)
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
        Me.Label11.Location = New System.Drawing.Point(482, 21)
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
        Me.Label12.Location = New System.Drawing.Point(6, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 15)
        Me.Label12.TabIndex = 182
        Me.Label12.Text = "Designation of Employer"
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(158, 45)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(305, 21)
        Me.txtEmployerDesignation.TabIndex = 32
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtEmployeeAddress)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtStamentPlace)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtStatemetDate)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtAppointmentDate)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.cboReligen)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.cboSex)
        Me.GroupBox2.Controls.Add(Me.cboMaritalStatus)
        Me.GroupBox2.Controls.Add(Me.txtDepartment)
        Me.GroupBox2.Controls.Add(Me.txtPostWithSerialNo)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(5, 167)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(971, 148)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Statement And Address Details"
        '
        'txtEmployeeAddress
        '
        Me.txtEmployeeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeAddress.Location = New System.Drawing.Point(631, 16)
        Me.txtEmployeeAddress.Multiline = True
        Me.txtEmployeeAddress.Name = "txtEmployeeAddress"
        Me.txtEmployeeAddress.Size = New System.Drawing.Size(254, 50)
        Me.txtEmployeeAddress.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(481, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 15)
        Me.Label13.TabIndex = 203
        Me.Label13.Text = "Address in full"
        '
        'txtStamentPlace
        '
        Me.txtStamentPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStamentPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStamentPlace.Location = New System.Drawing.Point(631, 123)
        Me.txtStamentPlace.Name = "txtStamentPlace"
        Me.txtStamentPlace.Size = New System.Drawing.Size(86, 21)
        Me.txtStamentPlace.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(482, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 15)
        Me.Label10.TabIndex = 200
        Me.Label10.Text = "Place"
        '
        'txtStatemetDate
        '
        Me.txtStatemetDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatemetDate.Location = New System.Drawing.Point(631, 98)
        Me.txtStatemetDate.Mask = "##/##/####"
        Me.txtStatemetDate.Name = "txtStatemetDate"
        Me.txtStatemetDate.Size = New System.Drawing.Size(86, 21)
        Me.txtStatemetDate.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(481, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 15)
        Me.Label14.TabIndex = 199
        Me.Label14.Text = "Date"
        '
        'txtAppointmentDate
        '
        Me.txtAppointmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppointmentDate.Location = New System.Drawing.Point(631, 72)
        Me.txtAppointmentDate.Mask = "##/##/####"
        Me.txtAppointmentDate.Name = "txtAppointmentDate"
        Me.txtAppointmentDate.Size = New System.Drawing.Size(86, 21)
        Me.txtAppointmentDate.TabIndex = 17
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(481, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(121, 15)
        Me.Label58.TabIndex = 197
        Me.Label58.Text = "Date of appointment."
        '
        'cboReligen
        '
        Me.cboReligen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReligen.FormattingEnabled = True
        Me.cboReligen.Location = New System.Drawing.Point(296, 43)
        Me.cboReligen.Name = "cboReligen"
        Me.cboReligen.Size = New System.Drawing.Size(169, 23)
        Me.cboReligen.TabIndex = 12
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(6, 21)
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
        Me.Label54.Location = New System.Drawing.Point(6, 45)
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
        Me.Label55.Location = New System.Drawing.Point(6, 71)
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
        Me.Label56.Location = New System.Drawing.Point(6, 96)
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
        Me.Label57.Location = New System.Drawing.Point(6, 121)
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
        Me.cboSex.Location = New System.Drawing.Point(296, 16)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(72, 23)
        Me.cboSex.TabIndex = 11
        '
        'cboMaritalStatus
        '
        Me.cboMaritalStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaritalStatus.FormattingEnabled = True
        Me.cboMaritalStatus.Items.AddRange(New Object() {"Married", "Unmarried", "Widow", "Widower"})
        Me.cboMaritalStatus.Location = New System.Drawing.Point(296, 71)
        Me.cboMaritalStatus.Name = "cboMaritalStatus"
        Me.cboMaritalStatus.Size = New System.Drawing.Size(169, 23)
        Me.cboMaritalStatus.TabIndex = 13
        '
        'txtDepartment
        '
        Me.txtDepartment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartment.Location = New System.Drawing.Point(296, 97)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(167, 21)
        Me.txtDepartment.TabIndex = 14
        '
        'txtPostWithSerialNo
        '
        Me.txtPostWithSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostWithSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostWithSerialNo.Location = New System.Drawing.Point(296, 122)
        Me.txtPostWithSerialNo.Name = "txtPostWithSerialNo"
        Me.txtPostWithSerialNo.Size = New System.Drawing.Size(167, 21)
        Me.txtPostWithSerialNo.TabIndex = 15
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboPrefix)
        Me.GroupBox1.Controls.Add(Me.cboEmployeeName)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtModificationDate)
        Me.GroupBox1.Controls.Add(Me.txtRecordedNo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.txtNomineeFiledDate)
        Me.GroupBox1.Controls.Add(Me.txtModification)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.txtRecordingDate)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtReferenceNo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(5, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(971, 146)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modification Details"
        '
        'cboPrefix
        '
        Me.cboPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrefix.FormattingEnabled = True
        Me.cboPrefix.Location = New System.Drawing.Point(26, 26)
        Me.cboPrefix.Name = "cboPrefix"
        Me.cboPrefix.Size = New System.Drawing.Size(68, 23)
        Me.cboPrefix.TabIndex = 2
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Location = New System.Drawing.Point(96, 26)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(363, 23)
        Me.cboEmployeeName.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 15)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "Details of the modifications intended"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(120, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(260, 15)
        Me.Label7.TabIndex = 169
        Me.Label7.Text = "shall stand modified in the following manner---"
        '
        'txtModificationDate
        '
        Me.txtModificationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModificationDate.Location = New System.Drawing.Point(47, 77)
        Me.txtModificationDate.Mask = "##/##/####"
        Me.txtModificationDate.Name = "txtModificationDate"
        Me.txtModificationDate.Size = New System.Drawing.Size(74, 21)
        Me.txtModificationDate.TabIndex = 8
        '
        'txtRecordedNo
        '
        Me.txtRecordedNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecordedNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecordedNo.Location = New System.Drawing.Point(736, 50)
        Me.txtRecordedNo.Name = "txtRecordedNo"
        Me.txtRecordedNo.Size = New System.Drawing.Size(149, 21)
        Me.txtRecordedNo.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(716, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 15)
        Me.Label6.TabIndex = 166
        Me.Label6.Text = "No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(592, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 135
        Me.Label5.Text = "(date)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(460, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(432, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "whose particulars are given in the statement below, hereby give notice that the " & _
    vbCrLf
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(7, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "I, "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(6, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(38, 15)
        Me.Label46.TabIndex = 114
        Me.Label46.Text = "dated"
        '
        'txtNomineeFiledDate
        '
        Me.txtNomineeFiledDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomineeFiledDate.Location = New System.Drawing.Point(157, 50)
        Me.txtNomineeFiledDate.Mask = "##/##/####"
        Me.txtNomineeFiledDate.Name = "txtNomineeFiledDate"
        Me.txtNomineeFiledDate.Size = New System.Drawing.Size(78, 21)
        Me.txtNomineeFiledDate.TabIndex = 4
        '
        'txtModification
        '
        Me.txtModification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModification.Location = New System.Drawing.Point(296, 107)
        Me.txtModification.Multiline = True
        Me.txtModification.Name = "txtModification"
        Me.txtModification.Size = New System.Drawing.Size(589, 35)
        Me.txtModification.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(6, 52)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(151, 15)
        Me.Label33.TabIndex = 162
        Me.Label33.Text = "nomination filled by me on"
        '
        'txtRecordingDate
        '
        Me.txtRecordingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecordingDate.Location = New System.Drawing.Point(630, 51)
        Me.txtRecordingDate.Mask = "##/##/####"
        Me.txtRecordingDate.Name = "txtRecordingDate"
        Me.txtRecordingDate.Size = New System.Drawing.Size(84, 21)
        Me.txtRecordingDate.TabIndex = 6
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(233, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(218, 15)
        Me.Label35.TabIndex = 165
        Me.Label35.Text = "and recorded under your reference No."
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNo.Location = New System.Drawing.Point(452, 51)
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(137, 21)
        Me.txtReferenceNo.TabIndex = 5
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
        Me.Panel1.Size = New System.Drawing.Size(1011, 70)
        Me.Panel1.TabIndex = 39
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(414, 50)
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
        Me.btnDelete.Location = New System.Drawing.Point(864, 42)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 43
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(396, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "[Modification of Nomination]"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(805, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 23)
        Me.btnPrint.TabIndex = 42
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(921, 42)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(53, 23)
        Me.btnClose.TabIndex = 44
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(740, 42)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(63, 23)
        Me.btnPreview.TabIndex = 41
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(683, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 40
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(425, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘H’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFormH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 674)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormH"
        Me.Text = "Form-H (Modification of Nomination)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtNomineeFiledDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents txtModification As System.Windows.Forms.TextBox
    Friend WithEvents txtRecordingDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReligen As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents cboMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents txtPostWithSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtForm As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtAckDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFiledDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtStamentPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtStatemetDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAppointmentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtRecordedNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtModificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeAddress As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDeclarationPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDeclarationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtWitness1Address As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness1Name As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness2Name As System.Windows.Forms.TextBox
    Friend WithEvents txtWitness2Address As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCertificateDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEmpReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboPrefix As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFillFromSaved As System.Windows.Forms.Button
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label

End Class
