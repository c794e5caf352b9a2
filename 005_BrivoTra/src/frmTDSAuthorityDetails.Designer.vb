<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSAuthorityDetails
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbldeductorname = New System.Windows.Forms.Label()
        Me.grpPerson = New System.Windows.Forms.GroupBox()
        Me.lblPersonResponsibleName = New System.Windows.Forms.Label()
        Me.txtPersonResponsibleName = New System.Windows.Forms.TextBox()
        Me.lblPersonResponsibleDesignation = New System.Windows.Forms.Label()
        Me.txtPersonResponsibleDesignation = New System.Windows.Forms.TextBox()
        Me.lblPRPAN = New System.Windows.Forms.Label()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.lblPRFlatNo = New System.Windows.Forms.Label()
        Me.txtPRFlatNo = New System.Windows.Forms.TextBox()
        Me.lblPRBuilding = New System.Windows.Forms.Label()
        Me.txtPRBuilding = New System.Windows.Forms.TextBox()
        Me.lblPRRoad = New System.Windows.Forms.Label()
        Me.txtPRRoad = New System.Windows.Forms.TextBox()
        Me.lblPRArea = New System.Windows.Forms.Label()
        Me.txtPRArea = New System.Windows.Forms.TextBox()
        Me.lblPRCity = New System.Windows.Forms.Label()
        Me.txtPRCity = New System.Windows.Forms.TextBox()
        Me.lblPRState = New System.Windows.Forms.Label()
        Me.cboPRState = New System.Windows.Forms.ComboBox()
        Me.lblPRPIN = New System.Windows.Forms.Label()
        Me.txtPRPIN = New System.Windows.Forms.TextBox()
        Me.lblPRSTD = New System.Windows.Forms.Label()
        Me.txtPRSTD = New System.Windows.Forms.TextBox()
        Me.lblPRTelephoneNo = New System.Windows.Forms.Label()
        Me.txtPRTelephoneNo = New System.Windows.Forms.TextBox()
        Me.lblPRMobileNo = New System.Windows.Forms.Label()
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox()
        Me.lblPREmail = New System.Windows.Forms.Label()
        Me.txtPREmail = New System.Windows.Forms.TextBox()
        Me.grpDeductor = New System.Windows.Forms.GroupBox()
        Me.lblDeductorType = New System.Windows.Forms.Label()
        Me.cboDeductorType = New System.Windows.Forms.ComboBox()
        Me.lblPAOCode = New System.Windows.Forms.Label()
        Me.txtPAOCode = New System.Windows.Forms.TextBox()
        Me.lblPAORegistrationNo = New System.Windows.Forms.Label()
        Me.txtPAORegistrationNo = New System.Windows.Forms.TextBox()
        Me.lblDDONo = New System.Windows.Forms.Label()
        Me.txtDDONo = New System.Windows.Forms.TextBox()
        Me.lblDDoRegistrationNo = New System.Windows.Forms.Label()
        Me.txtDDoRegistrationNo = New System.Windows.Forms.TextBox()
        Me.lblMinistry = New System.Windows.Forms.Label()
        Me.cboMinistry = New System.Windows.Forms.ComboBox()
        Me.lblMinistryOtherName = New System.Windows.Forms.Label()
        Me.txtMinistryOtherName = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpPerson.SuspendLayout()
        Me.grpDeductor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(149, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 24)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label1.Location = New System.Drawing.Point(0, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(717, 15)
        Me.Label1.Text = "Person Responsible for Deduction of Tax"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbldeductorname
        '
        Me.lbldeductorname.BackColor = System.Drawing.Color.Transparent
        Me.lbldeductorname.ForeColor = System.Drawing.Color.BlueViolet
        Me.lbldeductorname.Location = New System.Drawing.Point(149, 34)
        Me.lbldeductorname.Name = "lbldeductorname"
        Me.lbldeductorname.Size = New System.Drawing.Size(716, 18)
        Me.lbldeductorname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpPerson
        '
        Me.grpPerson.Controls.Add(Me.lblPersonResponsibleName)
        Me.grpPerson.Controls.Add(Me.txtPersonResponsibleName)
        Me.grpPerson.Controls.Add(Me.lblPersonResponsibleDesignation)
        Me.grpPerson.Controls.Add(Me.txtPersonResponsibleDesignation)
        Me.grpPerson.Controls.Add(Me.lblPRPAN)
        Me.grpPerson.Controls.Add(Me.txtPRPAN)
        Me.grpPerson.Controls.Add(Me.lblPRFlatNo)
        Me.grpPerson.Controls.Add(Me.txtPRFlatNo)
        Me.grpPerson.Controls.Add(Me.lblPRBuilding)
        Me.grpPerson.Controls.Add(Me.txtPRBuilding)
        Me.grpPerson.Controls.Add(Me.lblPRRoad)
        Me.grpPerson.Controls.Add(Me.txtPRRoad)
        Me.grpPerson.Controls.Add(Me.lblPRArea)
        Me.grpPerson.Controls.Add(Me.txtPRArea)
        Me.grpPerson.Controls.Add(Me.lblPRCity)
        Me.grpPerson.Controls.Add(Me.txtPRCity)
        Me.grpPerson.Controls.Add(Me.lblPRState)
        Me.grpPerson.Controls.Add(Me.cboPRState)
        Me.grpPerson.Controls.Add(Me.lblPRPIN)
        Me.grpPerson.Controls.Add(Me.txtPRPIN)
        Me.grpPerson.Controls.Add(Me.lblPRSTD)
        Me.grpPerson.Controls.Add(Me.txtPRSTD)
        Me.grpPerson.Controls.Add(Me.lblPRTelephoneNo)
        Me.grpPerson.Controls.Add(Me.txtPRTelephoneNo)
        Me.grpPerson.Controls.Add(Me.lblPRMobileNo)
        Me.grpPerson.Controls.Add(Me.txtPRMobileNo)
        Me.grpPerson.Controls.Add(Me.lblPREmail)
        Me.grpPerson.Controls.Add(Me.txtPREmail)
        Me.grpPerson.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpPerson.Location = New System.Drawing.Point(149, 64)
        Me.grpPerson.Name = "grpPerson"
        Me.grpPerson.Size = New System.Drawing.Size(716, 285)
        Me.grpPerson.Text = "Person Responsible"
        '
        'lblPersonResponsibleName
        '
        Me.lblPersonResponsibleName.AutoSize = True
        Me.lblPersonResponsibleName.ForeColor = System.Drawing.Color.Black
        Me.lblPersonResponsibleName.Location = New System.Drawing.Point(12, 27)
        Me.lblPersonResponsibleName.Name = "lblPersonResponsibleName"
        Me.lblPersonResponsibleName.Text = "Name"
        '
        'txtPersonResponsibleName
        '
        Me.txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleName.Location = New System.Drawing.Point(182, 24)
        Me.txtPersonResponsibleName.MaxLength = 100
        Me.txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        Me.txtPersonResponsibleName.Size = New System.Drawing.Size(500, 20)
        Me.txtPersonResponsibleName.TabIndex = 1
        '
        'lblPersonResponsibleDesignation
        '
        Me.lblPersonResponsibleDesignation.AutoSize = True
        Me.lblPersonResponsibleDesignation.ForeColor = System.Drawing.Color.Black
        Me.lblPersonResponsibleDesignation.Location = New System.Drawing.Point(12, 55)
        Me.lblPersonResponsibleDesignation.Name = "lblPersonResponsibleDesignation"
        Me.lblPersonResponsibleDesignation.Text = "Designation"
        '
        'txtPersonResponsibleDesignation
        '
        Me.txtPersonResponsibleDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleDesignation.Location = New System.Drawing.Point(182, 52)
        Me.txtPersonResponsibleDesignation.MaxLength = 100
        Me.txtPersonResponsibleDesignation.Name = "txtPersonResponsibleDesignation"
        Me.txtPersonResponsibleDesignation.Size = New System.Drawing.Size(200, 20)
        Me.txtPersonResponsibleDesignation.TabIndex = 2
        '
        'lblPRPAN
        '
        Me.lblPRPAN.AutoSize = True
        Me.lblPRPAN.ForeColor = System.Drawing.Color.Black
        Me.lblPRPAN.Location = New System.Drawing.Point(12, 83)
        Me.lblPRPAN.Name = "lblPRPAN"
        Me.lblPRPAN.Text = "PAN"
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.Location = New System.Drawing.Point(182, 80)
        Me.txtPRPAN.MaxLength = 10
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(120, 20)
        Me.txtPRPAN.TabIndex = 3
        '
        'lblPRFlatNo
        '
        Me.lblPRFlatNo.AutoSize = True
        Me.lblPRFlatNo.ForeColor = System.Drawing.Color.Black
        Me.lblPRFlatNo.Location = New System.Drawing.Point(12, 111)
        Me.lblPRFlatNo.Name = "lblPRFlatNo"
        Me.lblPRFlatNo.Text = "Flat / Door No."
        '
        'txtPRFlatNo
        '
        Me.txtPRFlatNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlatNo.Location = New System.Drawing.Point(182, 108)
        Me.txtPRFlatNo.MaxLength = 100
        Me.txtPRFlatNo.Name = "txtPRFlatNo"
        Me.txtPRFlatNo.Size = New System.Drawing.Size(200, 20)
        Me.txtPRFlatNo.TabIndex = 4
        '
        'lblPRBuilding
        '
        Me.lblPRBuilding.AutoSize = True
        Me.lblPRBuilding.ForeColor = System.Drawing.Color.Black
        Me.lblPRBuilding.Location = New System.Drawing.Point(12, 139)
        Me.lblPRBuilding.Name = "lblPRBuilding"
        Me.lblPRBuilding.Text = "Building"
        '
        'txtPRBuilding
        '
        Me.txtPRBuilding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRBuilding.Location = New System.Drawing.Point(182, 136)
        Me.txtPRBuilding.MaxLength = 100
        Me.txtPRBuilding.Name = "txtPRBuilding"
        Me.txtPRBuilding.Size = New System.Drawing.Size(200, 20)
        Me.txtPRBuilding.TabIndex = 5
        '
        'lblPRRoad
        '
        Me.lblPRRoad.AutoSize = True
        Me.lblPRRoad.ForeColor = System.Drawing.Color.Black
        Me.lblPRRoad.Location = New System.Drawing.Point(12, 167)
        Me.lblPRRoad.Name = "lblPRRoad"
        Me.lblPRRoad.Text = "Road / Street"
        '
        'txtPRRoad
        '
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Location = New System.Drawing.Point(182, 164)
        Me.txtPRRoad.MaxLength = 100
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(200, 20)
        Me.txtPRRoad.TabIndex = 6
        '
        'lblPRArea
        '
        Me.lblPRArea.AutoSize = True
        Me.lblPRArea.ForeColor = System.Drawing.Color.Black
        Me.lblPRArea.Location = New System.Drawing.Point(12, 195)
        Me.lblPRArea.Name = "lblPRArea"
        Me.lblPRArea.Text = "Area / Locality"
        '
        'txtPRArea
        '
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Location = New System.Drawing.Point(182, 192)
        Me.txtPRArea.MaxLength = 100
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(200, 20)
        Me.txtPRArea.TabIndex = 7
        '
        'lblPRCity
        '
        Me.lblPRCity.AutoSize = True
        Me.lblPRCity.ForeColor = System.Drawing.Color.Black
        Me.lblPRCity.Location = New System.Drawing.Point(12, 223)
        Me.lblPRCity.Name = "lblPRCity"
        Me.lblPRCity.Text = "Town / City"
        '
        'txtPRCity
        '
        Me.txtPRCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRCity.Location = New System.Drawing.Point(182, 220)
        Me.txtPRCity.MaxLength = 100
        Me.txtPRCity.Name = "txtPRCity"
        Me.txtPRCity.Size = New System.Drawing.Size(200, 20)
        Me.txtPRCity.TabIndex = 8
        '
        'lblPRState
        '
        Me.lblPRState.AutoSize = True
        Me.lblPRState.ForeColor = System.Drawing.Color.Black
        Me.lblPRState.Location = New System.Drawing.Point(12, 251)
        Me.lblPRState.Name = "lblPRState"
        Me.lblPRState.Text = "State"
        '
        'cboPRState
        '
        Me.cboPRState.Location = New System.Drawing.Point(182, 248)
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(200, 20)
        Me.cboPRState.TabIndex = 9
        '
        'lblPRPIN
        '
        Me.lblPRPIN.AutoSize = True
        Me.lblPRPIN.ForeColor = System.Drawing.Color.Black
        Me.lblPRPIN.Location = New System.Drawing.Point(400, 223)
        Me.lblPRPIN.Name = "lblPRPIN"
        Me.lblPRPIN.Text = "PIN"
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Location = New System.Drawing.Point(570, 220)
        Me.txtPRPIN.MaxLength = 6
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(80, 20)
        Me.txtPRPIN.TabIndex = 10
        '
        'lblPRSTD
        '
        Me.lblPRSTD.AutoSize = True
        Me.lblPRSTD.ForeColor = System.Drawing.Color.Black
        Me.lblPRSTD.Location = New System.Drawing.Point(400, 111)
        Me.lblPRSTD.Name = "lblPRSTD"
        Me.lblPRSTD.Text = "STD Code"
        '
        'txtPRSTD
        '
        Me.txtPRSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRSTD.Location = New System.Drawing.Point(570, 108)
        Me.txtPRSTD.MaxLength = 8
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(80, 20)
        Me.txtPRSTD.TabIndex = 11
        '
        'lblPRTelephoneNo
        '
        Me.lblPRTelephoneNo.AutoSize = True
        Me.lblPRTelephoneNo.ForeColor = System.Drawing.Color.Black
        Me.lblPRTelephoneNo.Location = New System.Drawing.Point(400, 139)
        Me.lblPRTelephoneNo.Name = "lblPRTelephoneNo"
        Me.lblPRTelephoneNo.Text = "Telephone No."
        '
        'txtPRTelephoneNo
        '
        Me.txtPRTelephoneNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRTelephoneNo.Location = New System.Drawing.Point(570, 136)
        Me.txtPRTelephoneNo.MaxLength = 20
        Me.txtPRTelephoneNo.Name = "txtPRTelephoneNo"
        Me.txtPRTelephoneNo.Size = New System.Drawing.Size(120, 20)
        Me.txtPRTelephoneNo.TabIndex = 12
        '
        'lblPRMobileNo
        '
        Me.lblPRMobileNo.AutoSize = True
        Me.lblPRMobileNo.ForeColor = System.Drawing.Color.Black
        Me.lblPRMobileNo.Location = New System.Drawing.Point(400, 167)
        Me.lblPRMobileNo.Name = "lblPRMobileNo"
        Me.lblPRMobileNo.Text = "Mobile No."
        '
        'txtPRMobileNo
        '
        Me.txtPRMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRMobileNo.Location = New System.Drawing.Point(570, 164)
        Me.txtPRMobileNo.MaxLength = 10
        Me.txtPRMobileNo.Name = "txtPRMobileNo"
        Me.txtPRMobileNo.Size = New System.Drawing.Size(120, 20)
        Me.txtPRMobileNo.TabIndex = 13
        '
        'lblPREmail
        '
        Me.lblPREmail.AutoSize = True
        Me.lblPREmail.ForeColor = System.Drawing.Color.Black
        Me.lblPREmail.Location = New System.Drawing.Point(400, 195)
        Me.lblPREmail.Name = "lblPREmail"
        Me.lblPREmail.Text = "E-mail"
        '
        'txtPREmail
        '
        Me.txtPREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail.Location = New System.Drawing.Point(570, 192)
        Me.txtPREmail.MaxLength = 100
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(130, 20)
        Me.txtPREmail.TabIndex = 14
        '
        'grpDeductor
        '
        Me.grpDeductor.Controls.Add(Me.lblDeductorType)
        Me.grpDeductor.Controls.Add(Me.cboDeductorType)
        Me.grpDeductor.Controls.Add(Me.lblPAOCode)
        Me.grpDeductor.Controls.Add(Me.txtPAOCode)
        Me.grpDeductor.Controls.Add(Me.lblPAORegistrationNo)
        Me.grpDeductor.Controls.Add(Me.txtPAORegistrationNo)
        Me.grpDeductor.Controls.Add(Me.lblDDONo)
        Me.grpDeductor.Controls.Add(Me.txtDDONo)
        Me.grpDeductor.Controls.Add(Me.lblDDoRegistrationNo)
        Me.grpDeductor.Controls.Add(Me.txtDDoRegistrationNo)
        Me.grpDeductor.Controls.Add(Me.lblMinistry)
        Me.grpDeductor.Controls.Add(Me.cboMinistry)
        Me.grpDeductor.Controls.Add(Me.lblMinistryOtherName)
        Me.grpDeductor.Controls.Add(Me.txtMinistryOtherName)
        Me.grpDeductor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpDeductor.Location = New System.Drawing.Point(149, 359)
        Me.grpDeductor.Name = "grpDeductor"
        Me.grpDeductor.Size = New System.Drawing.Size(716, 168)
        Me.grpDeductor.Text = "Deductor Category (Return)"
        '
        'lblDeductorType
        '
        Me.lblDeductorType.AutoSize = True
        Me.lblDeductorType.ForeColor = System.Drawing.Color.Black
        Me.lblDeductorType.Location = New System.Drawing.Point(12, 27)
        Me.lblDeductorType.Name = "lblDeductorType"
        Me.lblDeductorType.Text = "Deductor Type"
        '
        'cboDeductorType
        '
        Me.cboDeductorType.Location = New System.Drawing.Point(182, 24)
        Me.cboDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductorType.Name = "cboDeductorType"
        Me.cboDeductorType.Size = New System.Drawing.Size(250, 20)
        Me.cboDeductorType.TabIndex = 15
        '
        'lblPAOCode
        '
        Me.lblPAOCode.AutoSize = True
        Me.lblPAOCode.ForeColor = System.Drawing.Color.Black
        Me.lblPAOCode.Location = New System.Drawing.Point(12, 55)
        Me.lblPAOCode.Name = "lblPAOCode"
        Me.lblPAOCode.Text = "PAO Code"
        '
        'txtPAOCode
        '
        Me.txtPAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOCode.Location = New System.Drawing.Point(182, 52)
        Me.txtPAOCode.MaxLength = 100
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Size = New System.Drawing.Size(150, 20)
        Me.txtPAOCode.TabIndex = 16
        '
        'lblPAORegistrationNo
        '
        Me.lblPAORegistrationNo.AutoSize = True
        Me.lblPAORegistrationNo.ForeColor = System.Drawing.Color.Black
        Me.lblPAORegistrationNo.Location = New System.Drawing.Point(12, 83)
        Me.lblPAORegistrationNo.Name = "lblPAORegistrationNo"
        Me.lblPAORegistrationNo.Text = "PAO Registration No."
        '
        'txtPAORegistrationNo
        '
        Me.txtPAORegistrationNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAORegistrationNo.Location = New System.Drawing.Point(182, 80)
        Me.txtPAORegistrationNo.MaxLength = 100
        Me.txtPAORegistrationNo.Name = "txtPAORegistrationNo"
        Me.txtPAORegistrationNo.Size = New System.Drawing.Size(150, 20)
        Me.txtPAORegistrationNo.TabIndex = 17
        '
        'lblDDONo
        '
        Me.lblDDONo.AutoSize = True
        Me.lblDDONo.ForeColor = System.Drawing.Color.Black
        Me.lblDDONo.Location = New System.Drawing.Point(400, 55)
        Me.lblDDONo.Name = "lblDDONo"
        Me.lblDDONo.Text = "DDO Code"
        '
        'txtDDONo
        '
        Me.txtDDONo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDONo.Location = New System.Drawing.Point(570, 52)
        Me.txtDDONo.MaxLength = 100
        Me.txtDDONo.Name = "txtDDONo"
        Me.txtDDONo.Size = New System.Drawing.Size(100, 20)
        Me.txtDDONo.TabIndex = 18
        '
        'lblDDoRegistrationNo
        '
        Me.lblDDoRegistrationNo.AutoSize = True
        Me.lblDDoRegistrationNo.ForeColor = System.Drawing.Color.Black
        Me.lblDDoRegistrationNo.Location = New System.Drawing.Point(400, 83)
        Me.lblDDoRegistrationNo.Name = "lblDDoRegistrationNo"
        Me.lblDDoRegistrationNo.Text = "DDO Registration No."
        '
        'txtDDoRegistrationNo
        '
        Me.txtDDoRegistrationNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDoRegistrationNo.Location = New System.Drawing.Point(570, 80)
        Me.txtDDoRegistrationNo.MaxLength = 100
        Me.txtDDoRegistrationNo.Name = "txtDDoRegistrationNo"
        Me.txtDDoRegistrationNo.Size = New System.Drawing.Size(100, 20)
        Me.txtDDoRegistrationNo.TabIndex = 19
        '
        'lblMinistry
        '
        Me.lblMinistry.AutoSize = True
        Me.lblMinistry.ForeColor = System.Drawing.Color.Black
        Me.lblMinistry.Location = New System.Drawing.Point(12, 111)
        Me.lblMinistry.Name = "lblMinistry"
        Me.lblMinistry.Text = "Ministry"
        '
        'cboMinistry
        '
        Me.cboMinistry.Location = New System.Drawing.Point(182, 108)
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(480, 20)
        Me.cboMinistry.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cboMinistry, "Government deductors only")
        '
        'lblMinistryOtherName
        '
        Me.lblMinistryOtherName.AutoSize = True
        Me.lblMinistryOtherName.ForeColor = System.Drawing.Color.Black
        Me.lblMinistryOtherName.Location = New System.Drawing.Point(12, 139)
        Me.lblMinistryOtherName.Name = "lblMinistryOtherName"
        Me.lblMinistryOtherName.Text = "Other Ministry Name"
        '
        'txtMinistryOtherName
        '
        Me.txtMinistryOtherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinistryOtherName.Location = New System.Drawing.Point(182, 136)
        Me.txtMinistryOtherName.MaxLength = 50
        Me.txtMinistryOtherName.Name = "txtMinistryOtherName"
        Me.txtMinistryOtherName.Size = New System.Drawing.Size(300, 20)
        Me.txtMinistryOtherName.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(640, 535)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 24)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click To save the Person Responsible")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(708, 535)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel Without Saving Details")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmTDSAuthorityDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbldeductorname)
        Me.Controls.Add(Me.grpPerson)
        Me.Controls.Add(Me.grpDeductor)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTDSAuthorityDetails"
        Me.Text = "TDS Authority Details."
        Me.grpPerson.ResumeLayout(False)
        Me.grpPerson.PerformLayout()
        Me.grpDeductor.ResumeLayout(False)
        Me.grpDeductor.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbldeductorname As System.Windows.Forms.Label
    Friend WithEvents grpPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lblPersonResponsibleName As System.Windows.Forms.Label
    Friend WithEvents txtPersonResponsibleName As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonResponsibleDesignation As System.Windows.Forms.Label
    Friend WithEvents txtPersonResponsibleDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblPRPAN As System.Windows.Forms.Label
    Friend WithEvents txtPRPAN As System.Windows.Forms.TextBox
    Friend WithEvents lblPRFlatNo As System.Windows.Forms.Label
    Friend WithEvents txtPRFlatNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPRBuilding As System.Windows.Forms.Label
    Friend WithEvents txtPRBuilding As System.Windows.Forms.TextBox
    Friend WithEvents lblPRRoad As System.Windows.Forms.Label
    Friend WithEvents txtPRRoad As System.Windows.Forms.TextBox
    Friend WithEvents lblPRArea As System.Windows.Forms.Label
    Friend WithEvents txtPRArea As System.Windows.Forms.TextBox
    Friend WithEvents lblPRCity As System.Windows.Forms.Label
    Friend WithEvents txtPRCity As System.Windows.Forms.TextBox
    Friend WithEvents lblPRState As System.Windows.Forms.Label
    Friend WithEvents cboPRState As System.Windows.Forms.ComboBox
    Friend WithEvents lblPRPIN As System.Windows.Forms.Label
    Friend WithEvents txtPRPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblPRSTD As System.Windows.Forms.Label
    Friend WithEvents txtPRSTD As System.Windows.Forms.TextBox
    Friend WithEvents lblPRTelephoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPRTelephoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPRMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtPRMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPREmail As System.Windows.Forms.Label
    Friend WithEvents txtPREmail As System.Windows.Forms.TextBox
    Friend WithEvents grpDeductor As System.Windows.Forms.GroupBox
    Friend WithEvents lblDeductorType As System.Windows.Forms.Label
    Friend WithEvents cboDeductorType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPAOCode As System.Windows.Forms.Label
    Friend WithEvents txtPAOCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPAORegistrationNo As System.Windows.Forms.Label
    Friend WithEvents txtPAORegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDDONo As System.Windows.Forms.Label
    Friend WithEvents txtDDONo As System.Windows.Forms.TextBox
    Friend WithEvents lblDDoRegistrationNo As System.Windows.Forms.Label
    Friend WithEvents txtDDoRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMinistry As System.Windows.Forms.Label
    Friend WithEvents cboMinistry As System.Windows.Forms.ComboBox
    Friend WithEvents lblMinistryOtherName As System.Windows.Forms.Label
    Friend WithEvents txtMinistryOtherName As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
