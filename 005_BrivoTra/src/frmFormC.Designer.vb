<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormC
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtWithEffectFrom = New System.Windows.Forms.MaskedTextBox()
        Me.txtCAAddress3 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAmountOfGratuity = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNoOfEmpEntitledToGratuity = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNoOfPersonsInEmployment = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.txtCAAddress2 = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtCAAddress = New System.Windows.Forms.TextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHeadOfficeAddress3 = New System.Windows.Forms.TextBox()
        Me.txtHeadOfficeAddress2 = New System.Windows.Forms.TextBox()
        Me.txtHeadOfficeAddress = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtHeadOfficeName = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFillFromMaster = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1011, 462)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtWithEffectFrom)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress3)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress2)
        Me.GroupBox1.Controls.Add(Me.txtDate)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress)
        Me.GroupBox1.Controls.Add(Me.txtPlace)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(9, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(979, 444)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Notice of closure"
        '
        'txtWithEffectFrom
        '
        Me.txtWithEffectFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithEffectFrom.Location = New System.Drawing.Point(507, 23)
        Me.txtWithEffectFrom.Mask = "##/##/####"
        Me.txtWithEffectFrom.Name = "txtWithEffectFrom"
        Me.txtWithEffectFrom.Size = New System.Drawing.Size(90, 21)
        Me.txtWithEffectFrom.TabIndex = 2
        '
        'txtCAAddress3
        '
        Me.txtCAAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress3.Location = New System.Drawing.Point(217, 353)
        Me.txtCAAddress3.Name = "txtCAAddress3"
        Me.txtCAAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress3.TabIndex = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtAmountOfGratuity)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtNoOfEmpEntitledToGratuity)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtNoOfPersonsInEmployment)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtEmployerDesignation)
        Me.GroupBox3.Controls.Add(Me.txtEmployerName)
        Me.GroupBox3.Location = New System.Drawing.Point(494, 50)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(479, 233)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Employer && Employment Details"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Name of the employer."
        '
        'txtAmountOfGratuity
        '
        Me.txtAmountOfGratuity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountOfGratuity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOfGratuity.Location = New System.Drawing.Point(259, 129)
        Me.txtAmountOfGratuity.Name = "txtAmountOfGratuity"
        Me.txtAmountOfGratuity.Size = New System.Drawing.Size(214, 21)
        Me.txtAmountOfGratuity.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Amount of gratuity involved"
        '
        'txtNoOfEmpEntitledToGratuity
        '
        Me.txtNoOfEmpEntitledToGratuity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfEmpEntitledToGratuity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfEmpEntitledToGratuity.Location = New System.Drawing.Point(259, 103)
        Me.txtNoOfEmpEntitledToGratuity.Name = "txtNoOfEmpEntitledToGratuity"
        Me.txtNoOfEmpEntitledToGratuity.Size = New System.Drawing.Size(214, 21)
        Me.txtNoOfEmpEntitledToGratuity.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(196, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Number of persons in employment"
        '
        'txtNoOfPersonsInEmployment
        '
        Me.txtNoOfPersonsInEmployment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfPersonsInEmployment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfPersonsInEmployment.Location = New System.Drawing.Point(259, 77)
        Me.txtNoOfPersonsInEmployment.Name = "txtNoOfPersonsInEmployment"
        Me.txtNoOfPersonsInEmployment.Size = New System.Drawing.Size(214, 21)
        Me.txtNoOfPersonsInEmployment.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(226, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Number of employees entitled to gratuity"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 15)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Designation of the employer"
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(259, 51)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(214, 21)
        Me.txtEmployerDesignation.TabIndex = 14
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(259, 25)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(214, 21)
        Me.txtEmployerName.TabIndex = 13
        '
        'txtCAAddress2
        '
        Me.txtCAAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress2.Location = New System.Drawing.Point(217, 328)
        Me.txtCAAddress2.Name = "txtCAAddress2"
        Me.txtCAAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress2.TabIndex = 19
        '
        'txtDate
        '
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(217, 403)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 21)
        Me.txtDate.TabIndex = 22
        '
        'txtCAAddress
        '
        Me.txtCAAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress.Location = New System.Drawing.Point(217, 303)
        Me.txtCAAddress.Name = "txtCAAddress"
        Me.txtCAAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress.TabIndex = 18
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(217, 378)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtPlace.TabIndex = 21
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtHeadOfficeAddress3)
        Me.GroupBox2.Controls.Add(Me.txtHeadOfficeAddress2)
        Me.GroupBox2.Controls.Add(Me.txtHeadOfficeAddress)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress3)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress2)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtHeadOfficeName)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 50)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(482, 233)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Establishment Details"
        '
        'txtHeadOfficeAddress3
        '
        Me.txtHeadOfficeAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress3.Location = New System.Drawing.Point(211, 205)
        Me.txtHeadOfficeAddress3.Name = "txtHeadOfficeAddress3"
        Me.txtHeadOfficeAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtHeadOfficeAddress3.TabIndex = 11
        '
        'txtHeadOfficeAddress2
        '
        Me.txtHeadOfficeAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress2.Location = New System.Drawing.Point(211, 180)
        Me.txtHeadOfficeAddress2.Name = "txtHeadOfficeAddress2"
        Me.txtHeadOfficeAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtHeadOfficeAddress2.TabIndex = 10
        '
        'txtHeadOfficeAddress
        '
        Me.txtHeadOfficeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress.Location = New System.Drawing.Point(211, 155)
        Me.txtHeadOfficeAddress.Name = "txtHeadOfficeAddress"
        Me.txtHeadOfficeAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtHeadOfficeAddress.TabIndex = 9
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(211, 101)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress3.TabIndex = 7
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(211, 75)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress2.TabIndex = 6
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(211, 49)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(188, 15)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = " Address of the Head Office, if any"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Name of the establishment"
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(211, 23)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentName.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Address of the establishment"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(178, 15)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = " Name of the Head Office, if any"
        '
        'txtHeadOfficeName
        '
        Me.txtHeadOfficeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeName.Location = New System.Drawing.Point(211, 128)
        Me.txtHeadOfficeName.Name = "txtHeadOfficeName"
        Me.txtHeadOfficeName.Size = New System.Drawing.Size(264, 21)
        Me.txtHeadOfficeName.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(21, 407)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 15)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Date"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(21, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(428, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Take notice that it is intended to close down the establishment with effect from"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(21, 381)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 15)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Place"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(21, 305)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(175, 15)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "Address of Controlling Authority"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFillFromMaster)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnFillFromMaster)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1011, 67)
        Me.Panel1.TabIndex = 23
        '
        'lblFillFromMaster
        '
        Me.lblFillFromMaster.AutoSize = True
        Me.lblFillFromMaster.BackColor = System.Drawing.Color.Transparent
        Me.lblFillFromMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFillFromMaster.ForeColor = System.Drawing.Color.Red
        Me.lblFillFromMaster.Location = New System.Drawing.Point(420, 46)
        Me.lblFillFromMaster.Name = "lblFillFromMaster"
        Me.lblFillFromMaster.Size = New System.Drawing.Size(157, 15)
        Me.lblFillFromMaster.TabIndex = 69
        Me.lblFillFromMaster.Text = "Filled From Saved Data"
        Me.lblFillFromMaster.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(893, 39)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(49, 23)
        Me.btnDelete.TabIndex = 28
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnFillFromMaster
        '
        Me.btnFillFromMaster.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromMaster.Location = New System.Drawing.Point(635, 39)
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.btnFillFromMaster.Size = New System.Drawing.Size(93, 23)
        Me.btnFillFromMaster.TabIndex = 24
        Me.btnFillFromMaster.Text = "Fill From Master"
        Me.btnFillFromMaster.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(841, 39)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(49, 23)
        Me.btnPrint.TabIndex = 27
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(945, 39)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(43, 23)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(783, 39)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 26
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(731, 39)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(49, 23)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(445, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "[Notice of closure]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(441, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘C’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFormC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 529)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormC"
        Me.Text = "Form-C (Notice of closure)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOfGratuity As System.Windows.Forms.TextBox
    Friend WithEvents txtNoOfEmpEntitledToGratuity As System.Windows.Forms.TextBox
    Friend WithEvents txtNoOfPersonsInEmployment As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCAAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtWithEffectFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtHeadOfficeAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFillFromMaster As System.Windows.Forms.Button
    Friend WithEvents lblFillFromMaster As System.Windows.Forms.Label
End Class
