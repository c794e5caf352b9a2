<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormN))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFiilFromSave = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFillFromSaved = New System.Windows.Forms.Button()
        Me.txtApplicantAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.txtResignation = New System.Windows.Forms.TextBox()
        Me.cboApplicantName = New System.Windows.Forms.ComboBox()
        Me.txtApplicantAddress = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtApplicationDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboApplicant = New System.Windows.Forms.ComboBox()
        Me.txtApplication = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtEmployeeOn = New System.Windows.Forms.MaskedTextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtWithEffectFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtContineousService = New System.Windows.Forms.TextBox()
        Me.txtServiceCompletionYears = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtResignationOn = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSuperannuationOn = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRule2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtUnderClause2 = New System.Windows.Forms.TextBox()
        Me.txtNoticeDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtRule1 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtUnderClause1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtNoticeDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtDateOfSubmitionOfApplication = New System.Windows.Forms.MaskedTextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEmployeeAddress2 = New System.Windows.Forms.TextBox()
        Me.cboEmployeeName = New System.Windows.Forms.ComboBox()
        Me.txtPercentageOfGratuityPayableToNominee = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtWitnessForHavingLegalHeir = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdateOfRecordingNomination = New System.Windows.Forms.MaskedTextBox()
        Me.txtReferenceNo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDeathWitness = New System.Windows.Forms.TextBox()
        Me.txtCausesOfDeath = New System.Windows.Forms.TextBox()
        Me.txtDeathDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWages = New System.Windows.Forms.TextBox()
        Me.txtDateOfTermination = New System.Windows.Forms.MaskedTextBox()
        Me.txtAppointmentDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPostWithSerialNo = New System.Windows.Forms.TextBox()
        Me.txtDepartment = New System.Windows.Forms.TextBox()
        Me.cboEmployeeMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.txtAddressOfEmployee = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboCausesOfTermination = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAmountOfGratuityClaimed = New System.Windows.Forms.TextBox()
        Me.txtTotalGratuityPayable = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboBasisOfClaim = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel1.Size = New System.Drawing.Size(1011, 45)
        Me.Panel1.TabIndex = 46
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(854, 0)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(139, 13)
        Me.lblFiilFromSave.TabIndex = 48
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(899, 15)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(48, 23)
        Me.btnDelete.TabIndex = 50
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(453, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "[Application for Direction]"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(853, 15)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(44, 23)
        Me.btnPrint.TabIndex = 49
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(949, 15)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(43, 23)
        Me.btnClose.TabIndex = 51
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(796, 15)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 48
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(740, 15)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(54, 23)
        Me.btnSave.TabIndex = 47
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(473, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘N’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 45)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1011, 644)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnFillFromSaved)
        Me.GroupBox2.Controls.Add(Me.txtApplicantAddress2)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress3)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress2)
        Me.GroupBox2.Controls.Add(Me.txtEstablishmentAddress)
        Me.GroupBox2.Controls.Add(Me.txtResignation)
        Me.GroupBox2.Controls.Add(Me.cboApplicantName)
        Me.GroupBox2.Controls.Add(Me.txtApplicantAddress)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtEmployerName)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtApplicationDate)
        Me.GroupBox2.Controls.Add(Me.cboApplicant)
        Me.GroupBox2.Controls.Add(Me.txtApplication)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txtEmployeeOn)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtWithEffectFrom)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.txtContineousService)
        Me.GroupBox2.Controls.Add(Me.txtServiceCompletionYears)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.txtResignationOn)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txtSuperannuationOn)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtRule2)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtUnderClause2)
        Me.GroupBox2.Controls.Add(Me.txtNoticeDate2)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtRule1)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.txtUnderClause1)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txtNoticeDate1)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txtDateOfSubmitionOfApplication)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(7, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(987, 321)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Application Details"
        '
        'btnFillFromSaved
        '
        Me.btnFillFromSaved.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromSaved.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromSaved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromSaved.Location = New System.Drawing.Point(877, 7)
        Me.btnFillFromSaved.Name = "btnFillFromSaved"
        Me.btnFillFromSaved.Size = New System.Drawing.Size(109, 22)
        Me.btnFillFromSaved.TabIndex = 47
        Me.btnFillFromSaved.Text = "Fill From Save Data"
        Me.btnFillFromSaved.UseVisualStyleBackColor = False
        Me.btnFillFromSaved.Visible = False
        '
        'txtApplicantAddress2
        '
        Me.txtApplicantAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplicantAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicantAddress2.Location = New System.Drawing.Point(246, 114)
        Me.txtApplicantAddress2.Name = "txtApplicantAddress2"
        Me.txtApplicantAddress2.Size = New System.Drawing.Size(260, 21)
        Me.txtApplicantAddress2.TabIndex = 6
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(711, 114)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress3.TabIndex = 10
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(711, 90)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress2.TabIndex = 9
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(711, 66)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress.TabIndex = 8
        '
        'txtResignation
        '
        Me.txtResignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResignation.Location = New System.Drawing.Point(449, 159)
        Me.txtResignation.Name = "txtResignation"
        Me.txtResignation.Size = New System.Drawing.Size(100, 21)
        Me.txtResignation.TabIndex = 12
        '
        'cboApplicantName
        '
        Me.cboApplicantName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApplicantName.FormattingEnabled = True
        Me.cboApplicantName.Location = New System.Drawing.Point(246, 66)
        Me.cboApplicantName.Name = "cboApplicantName"
        Me.cboApplicantName.Size = New System.Drawing.Size(262, 23)
        Me.cboApplicantName.TabIndex = 4
        '
        'txtApplicantAddress
        '
        Me.txtApplicantAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplicantAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicantAddress.Location = New System.Drawing.Point(246, 90)
        Me.txtApplicantAddress.Name = "txtApplicantAddress"
        Me.txtApplicantAddress.Size = New System.Drawing.Size(260, 21)
        Me.txtApplicantAddress.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(528, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Name of Employer"
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(711, 42)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(264, 21)
        Me.txtEmployerName.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(17, 302)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(512, 15)
        Me.Label47.TabIndex = 92
        Me.Label47.Text = "rejecting my eligibility to payment of gratuity. The duplicate copy of the said n" & _
    "otice is enclosed."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(528, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Address of Employer"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(17, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 15)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Applicant is "
        '
        'txtApplicationDate
        '
        Me.txtApplicationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicationDate.Location = New System.Drawing.Point(711, 17)
        Me.txtApplicationDate.Mask = "##/##/####"
        Me.txtApplicationDate.Name = "txtApplicationDate"
        Me.txtApplicationDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApplicationDate.Size = New System.Drawing.Size(85, 21)
        Me.txtApplicationDate.TabIndex = 2
        '
        'cboApplicant
        '
        Me.cboApplicant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApplicant.FormattingEnabled = True
        Me.cboApplicant.Items.AddRange(New Object() {"Employee", "Nominee", "Legal heir"})
        Me.cboApplicant.Location = New System.Drawing.Point(246, 41)
        Me.cboApplicant.Name = "cboApplicant"
        Me.cboApplicant.Size = New System.Drawing.Size(158, 23)
        Me.cboApplicant.TabIndex = 3
        '
        'txtApplication
        '
        Me.txtApplication.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplication.Location = New System.Drawing.Point(246, 17)
        Me.txtApplication.Name = "txtApplication"
        Me.txtApplication.Size = New System.Drawing.Size(156, 21)
        Me.txtApplication.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Address of Applicant"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(528, 19)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(33, 15)
        Me.Label46.TabIndex = 89
        Me.Label46.Text = "Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Name of Applicant"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(17, 19)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 15)
        Me.Label45.TabIndex = 27
        Me.Label45.Text = "Application"
        '
        'txtEmployeeOn
        '
        Me.txtEmployeeOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeOn.Location = New System.Drawing.Point(200, 209)
        Me.txtEmployeeOn.Mask = "##/##/####"
        Me.txtEmployeeOn.Name = "txtEmployeeOn"
        Me.txtEmployeeOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeOn.Size = New System.Drawing.Size(85, 21)
        Me.txtEmployeeOn.TabIndex = 17
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(17, 209)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(179, 15)
        Me.Label37.TabIndex = 87
        Me.Label37.Text = "death of aforesaid employee on"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(749, 184)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(139, 15)
        Me.Label36.TabIndex = 86
        Me.Label36.Text = "due to accident/disease "
        '
        'txtWithEffectFrom
        '
        Me.txtWithEffectFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithEffectFrom.Location = New System.Drawing.Point(654, 182)
        Me.txtWithEffectFrom.Mask = "##/##/####"
        Me.txtWithEffectFrom.Name = "txtWithEffectFrom"
        Me.txtWithEffectFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWithEffectFrom.Size = New System.Drawing.Size(85, 21)
        Me.txtWithEffectFrom.TabIndex = 16
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(385, 185)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(252, 15)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "employees' total disablement with effect from"
        '
        'txtContineousService
        '
        Me.txtContineousService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContineousService.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContineousService.Location = New System.Drawing.Point(246, 183)
        Me.txtContineousService.Name = "txtContineousService"
        Me.txtContineousService.Size = New System.Drawing.Size(132, 21)
        Me.txtContineousService.TabIndex = 15
        '
        'txtServiceCompletionYears
        '
        Me.txtServiceCompletionYears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceCompletionYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceCompletionYears.Location = New System.Drawing.Point(756, 158)
        Me.txtServiceCompletionYears.Name = "txtServiceCompletionYears"
        Me.txtServiceCompletionYears.Size = New System.Drawing.Size(123, 21)
        Me.txtServiceCompletionYears.TabIndex = 14
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(17, 184)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(220, 15)
        Me.Label34.TabIndex = 81
        Me.Label34.Text = "of continuous service/his own/aforesaid"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(648, 161)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(108, 15)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = "after completion of"
        '
        'txtResignationOn
        '
        Me.txtResignationOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResignationOn.Location = New System.Drawing.Point(578, 159)
        Me.txtResignationOn.Mask = "##/##/####"
        Me.txtResignationOn.Name = "txtResignationOn"
        Me.txtResignationOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResignationOn.Size = New System.Drawing.Size(69, 21)
        Me.txtResignationOn.TabIndex = 13
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(553, 160)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 15)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "on"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(17, 158)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 15)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "on"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(150, 161)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(295, 15)
        Me.Label30.TabIndex = 73
        Me.Label30.Text = "/his own retirement/aforesaid employees' resignation"
        '
        'txtSuperannuationOn
        '
        Me.txtSuperannuationOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuperannuationOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuperannuationOn.Location = New System.Drawing.Point(45, 159)
        Me.txtSuperannuationOn.Name = "txtSuperannuationOn"
        Me.txtSuperannuationOn.Size = New System.Drawing.Size(101, 21)
        Me.txtSuperannuationOn.TabIndex = 11
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(17, 137)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(875, 15)
        Me.Label29.TabIndex = 75
        Me.Label29.Text = resources.GetString("Label29.Text")
        '
        'txtRule2
        '
        Me.txtRule2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRule2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRule2.Location = New System.Drawing.Point(798, 279)
        Me.txtRule2.Name = "txtRule2"
        Me.txtRule2.Size = New System.Drawing.Size(80, 21)
        Me.txtRule2.TabIndex = 24
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(697, 282)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 15)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "of sub-rule of rule"
        '
        'txtUnderClause2
        '
        Me.txtUnderClause2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnderClause2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnderClause2.Location = New System.Drawing.Point(576, 280)
        Me.txtUnderClause2.Name = "txtUnderClause2"
        Me.txtUnderClause2.Size = New System.Drawing.Size(118, 21)
        Me.txtUnderClause2.TabIndex = 23
        '
        'txtNoticeDate2
        '
        Me.txtNoticeDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoticeDate2.Location = New System.Drawing.Point(407, 279)
        Me.txtNoticeDate2.Mask = "##/##/####"
        Me.txtNoticeDate2.Name = "txtNoticeDate2"
        Me.txtNoticeDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoticeDate2.Size = New System.Drawing.Size(85, 21)
        Me.txtNoticeDate2.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(495, 282)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 15)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "under clause"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 282)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(390, 15)
        Me.Label44.TabIndex = 67
        Me.Label44.Text = "payment of gratuity.which is less than my due/issued a notice dated the"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(745, 255)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(136, 15)
        Me.Label43.TabIndex = 66
        Me.Label43.Text = "rejecting my eligibility to"
        '
        'txtRule1
        '
        Me.txtRule1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRule1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRule1.Location = New System.Drawing.Point(629, 254)
        Me.txtRule1.Name = "txtRule1"
        Me.txtRule1.Size = New System.Drawing.Size(109, 21)
        Me.txtRule1.TabIndex = 21
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(507, 259)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(102, 15)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "of sub-rule of rule"
        '
        'txtUnderClause1
        '
        Me.txtUnderClause1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnderClause1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnderClause1.Location = New System.Drawing.Point(407, 255)
        Me.txtUnderClause1.Name = "txtUnderClause1"
        Me.txtUnderClause1.Size = New System.Drawing.Size(85, 21)
        Me.txtUnderClause1.TabIndex = 20
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(314, 257)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(78, 15)
        Me.Label41.TabIndex = 63
        Me.Label41.Text = "under clause"
        '
        'txtNoticeDate1
        '
        Me.txtNoticeDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoticeDate1.Location = New System.Drawing.Point(225, 256)
        Me.txtNoticeDate1.Mask = "##/##/####"
        Me.txtNoticeDate1.Name = "txtNoticeDate1"
        Me.txtNoticeDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoticeDate1.Size = New System.Drawing.Size(85, 21)
        Me.txtNoticeDate1.TabIndex = 19
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(16, 257)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(203, 15)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "entertain it/issued a notice dated the"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(626, 233)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(254, 15)
        Me.Label39.TabIndex = 57
        Me.Label39.Text = "but the above-mentioned employer refused to"
        '
        'txtDateOfSubmitionOfApplication
        '
        Me.txtDateOfSubmitionOfApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfSubmitionOfApplication.Location = New System.Drawing.Point(531, 232)
        Me.txtDateOfSubmitionOfApplication.Mask = "##/##/####"
        Me.txtDateOfSubmitionOfApplication.Name = "txtDateOfSubmitionOfApplication"
        Me.txtDateOfSubmitionOfApplication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateOfSubmitionOfApplication.Size = New System.Drawing.Size(85, 21)
        Me.txtDateOfSubmitionOfApplication.TabIndex = 18
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(16, 232)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(515, 15)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "The applicant submitted an application under Rule of the Payment of Gratuity Act," & _
    " 1972 on the                          "
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtEmployeeAddress2)
        Me.GroupBox1.Controls.Add(Me.cboEmployeeName)
        Me.GroupBox1.Controls.Add(Me.txtPercentageOfGratuityPayableToNominee)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.txtWitnessForHavingLegalHeir)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtdateOfRecordingNomination)
        Me.GroupBox1.Controls.Add(Me.txtReferenceNo)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtDeathWitness)
        Me.GroupBox1.Controls.Add(Me.txtCausesOfDeath)
        Me.GroupBox1.Controls.Add(Me.txtDeathDate)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtWages)
        Me.GroupBox1.Controls.Add(Me.txtDateOfTermination)
        Me.GroupBox1.Controls.Add(Me.txtAppointmentDate)
        Me.GroupBox1.Controls.Add(Me.txtPostWithSerialNo)
        Me.GroupBox1.Controls.Add(Me.txtDepartment)
        Me.GroupBox1.Controls.Add(Me.cboEmployeeMaritalStatus)
        Me.GroupBox1.Controls.Add(Me.txtAddressOfEmployee)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboCausesOfTermination)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtAmountOfGratuityClaimed)
        Me.GroupBox1.Controls.Add(Me.txtTotalGratuityPayable)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cboBasisOfClaim)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(7, 319)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(987, 321)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ANNEXURE"
        '
        'txtEmployeeAddress2
        '
        Me.txtEmployeeAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeAddress2.Location = New System.Drawing.Point(246, 94)
        Me.txtEmployeeAddress2.Name = "txtEmployeeAddress2"
        Me.txtEmployeeAddress2.Size = New System.Drawing.Size(260, 21)
        Me.txtEmployeeAddress2.TabIndex = 29
        '
        'cboEmployeeName
        '
        Me.cboEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeName.FormattingEnabled = True
        Me.cboEmployeeName.Location = New System.Drawing.Point(246, 44)
        Me.cboEmployeeName.Name = "cboEmployeeName"
        Me.cboEmployeeName.Size = New System.Drawing.Size(262, 23)
        Me.cboEmployeeName.TabIndex = 27
        '
        'txtPercentageOfGratuityPayableToNominee
        '
        Me.txtPercentageOfGratuityPayableToNominee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPercentageOfGratuityPayableToNominee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercentageOfGratuityPayableToNominee.Location = New System.Drawing.Point(756, 282)
        Me.txtPercentageOfGratuityPayableToNominee.Name = "txtPercentageOfGratuityPayableToNominee"
        Me.txtPercentageOfGratuityPayableToNominee.Size = New System.Drawing.Size(219, 21)
        Me.txtPercentageOfGratuityPayableToNominee.TabIndex = 45
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(526, 275)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(196, 34)
        Me.Label49.TabIndex = 96
        Me.Label49.Text = "Percentage of Gratuity payable to Applicant as Nominee/Legal heir"
        '
        'txtWitnessForHavingLegalHeir
        '
        Me.txtWitnessForHavingLegalHeir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitnessForHavingLegalHeir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitnessForHavingLegalHeir.Location = New System.Drawing.Point(756, 127)
        Me.txtWitnessForHavingLegalHeir.Multiline = True
        Me.txtWitnessForHavingLegalHeir.Name = "txtWitnessForHavingLegalHeir"
        Me.txtWitnessForHavingLegalHeir.Size = New System.Drawing.Size(219, 41)
        Me.txtWitnessForHavingLegalHeir.TabIndex = 41
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(526, 129)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(210, 33)
        Me.Label24.TabIndex = 92
        Me.Label24.Text = "Evidence/witness in support of being a legal heir"
        '
        'txtdateOfRecordingNomination
        '
        Me.txtdateOfRecordingNomination.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdateOfRecordingNomination.Location = New System.Drawing.Point(756, 101)
        Me.txtdateOfRecordingNomination.Mask = "##/##/####"
        Me.txtdateOfRecordingNomination.Name = "txtdateOfRecordingNomination"
        Me.txtdateOfRecordingNomination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdateOfRecordingNomination.Size = New System.Drawing.Size(85, 21)
        Me.txtdateOfRecordingNomination.TabIndex = 40
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNo.Location = New System.Drawing.Point(756, 70)
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(219, 21)
        Me.txtReferenceNo.TabIndex = 39
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(526, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(220, 34)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Reference No.recording of nomination with the employer"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(526, 96)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(211, 36)
        Me.Label22.TabIndex = 89
        Me.Label22.Text = "Date of recording of Nomination with the employer"
        '
        'txtDeathWitness
        '
        Me.txtDeathWitness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeathWitness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeathWitness.Location = New System.Drawing.Point(756, 239)
        Me.txtDeathWitness.Multiline = True
        Me.txtDeathWitness.Name = "txtDeathWitness"
        Me.txtDeathWitness.Size = New System.Drawing.Size(219, 39)
        Me.txtDeathWitness.TabIndex = 44
        '
        'txtCausesOfDeath
        '
        Me.txtCausesOfDeath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCausesOfDeath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCausesOfDeath.Location = New System.Drawing.Point(756, 196)
        Me.txtCausesOfDeath.Multiline = True
        Me.txtCausesOfDeath.Name = "txtCausesOfDeath"
        Me.txtCausesOfDeath.Size = New System.Drawing.Size(219, 39)
        Me.txtCausesOfDeath.TabIndex = 43
        '
        'txtDeathDate
        '
        Me.txtDeathDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeathDate.Location = New System.Drawing.Point(756, 172)
        Me.txtDeathDate.Mask = "##/##/####"
        Me.txtDeathDate.Name = "txtDeathDate"
        Me.txtDeathDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeathDate.Size = New System.Drawing.Size(85, 21)
        Me.txtDeathDate.TabIndex = 42
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(526, 172)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(197, 15)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Date of Death(if Employee is dead)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(526, 196)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 15)
        Me.Label18.TabIndex = 82
        Me.Label18.Text = "Causes of Death"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(526, 240)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(194, 37)
        Me.Label19.TabIndex = 83
        Me.Label19.Text = "Evidence/witness in support of death of the employee"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(14, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 15)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "Name of Employee"
        '
        'txtWages
        '
        Me.txtWages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWages.Location = New System.Drawing.Point(756, 45)
        Me.txtWages.Name = "txtWages"
        Me.txtWages.Size = New System.Drawing.Size(219, 21)
        Me.txtWages.TabIndex = 38
        '
        'txtDateOfTermination
        '
        Me.txtDateOfTermination.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfTermination.Location = New System.Drawing.Point(246, 243)
        Me.txtDateOfTermination.Mask = "##/##/####"
        Me.txtDateOfTermination.Name = "txtDateOfTermination"
        Me.txtDateOfTermination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateOfTermination.Size = New System.Drawing.Size(121, 21)
        Me.txtDateOfTermination.TabIndex = 34
        '
        'txtAppointmentDate
        '
        Me.txtAppointmentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppointmentDate.Location = New System.Drawing.Point(246, 201)
        Me.txtAppointmentDate.Mask = "##/##/####"
        Me.txtAppointmentDate.Name = "txtAppointmentDate"
        Me.txtAppointmentDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAppointmentDate.Size = New System.Drawing.Size(121, 21)
        Me.txtAppointmentDate.TabIndex = 33
        '
        'txtPostWithSerialNo
        '
        Me.txtPostWithSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostWithSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostWithSerialNo.Location = New System.Drawing.Point(246, 172)
        Me.txtPostWithSerialNo.Name = "txtPostWithSerialNo"
        Me.txtPostWithSerialNo.Size = New System.Drawing.Size(260, 21)
        Me.txtPostWithSerialNo.TabIndex = 32
        '
        'txtDepartment
        '
        Me.txtDepartment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartment.Location = New System.Drawing.Point(246, 143)
        Me.txtDepartment.Name = "txtDepartment"
        Me.txtDepartment.Size = New System.Drawing.Size(260, 21)
        Me.txtDepartment.TabIndex = 31
        '
        'cboEmployeeMaritalStatus
        '
        Me.cboEmployeeMaritalStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployeeMaritalStatus.FormattingEnabled = True
        Me.cboEmployeeMaritalStatus.Items.AddRange(New Object() {"Married", "Unmarried", "Widow", "Widower"})
        Me.cboEmployeeMaritalStatus.Location = New System.Drawing.Point(246, 117)
        Me.cboEmployeeMaritalStatus.Name = "cboEmployeeMaritalStatus"
        Me.cboEmployeeMaritalStatus.Size = New System.Drawing.Size(121, 23)
        Me.cboEmployeeMaritalStatus.TabIndex = 30
        '
        'txtAddressOfEmployee
        '
        Me.txtAddressOfEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressOfEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressOfEmployee.Location = New System.Drawing.Point(246, 69)
        Me.txtAddressOfEmployee.Name = "txtAddressOfEmployee"
        Me.txtAddressOfEmployee.Size = New System.Drawing.Size(260, 21)
        Me.txtAddressOfEmployee.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(14, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 15)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Address of Employee"
        '
        'cboCausesOfTermination
        '
        Me.cboCausesOfTermination.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCausesOfTermination.FormattingEnabled = True
        Me.cboCausesOfTermination.Items.AddRange(New Object() {"Death", "Retirement", "Resignation", "Superannuation", "Disablement of Employee"})
        Me.cboCausesOfTermination.Location = New System.Drawing.Point(246, 271)
        Me.cboCausesOfTermination.Name = "cboCausesOfTermination"
        Me.cboCausesOfTermination.Size = New System.Drawing.Size(122, 23)
        Me.cboCausesOfTermination.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 15)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Marital status of the employee"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(14, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(235, 37)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "Department/Branch/Section where the employee was last employed (if known)"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(14, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(191, 35)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Post held by the employee with Ticket or Sl. No., if any (if known)"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(14, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(207, 35)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "Date of appointment of the employee (if known)"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(14, 234)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(221, 32)
        Me.Label14.TabIndex = 68
        Me.Label14.Text = "Date of termination of service of the employee"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(14, 265)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(208, 34)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "Cause of termination of service of the employee"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(526, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(196, 15)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Wages last drawn by the employee"
        '
        'txtAmountOfGratuityClaimed
        '
        Me.txtAmountOfGratuityClaimed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountOfGratuityClaimed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOfGratuityClaimed.Location = New System.Drawing.Point(756, 19)
        Me.txtAmountOfGratuityClaimed.Name = "txtAmountOfGratuityClaimed"
        Me.txtAmountOfGratuityClaimed.Size = New System.Drawing.Size(219, 21)
        Me.txtAmountOfGratuityClaimed.TabIndex = 37
        '
        'txtTotalGratuityPayable
        '
        Me.txtTotalGratuityPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalGratuityPayable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGratuityPayable.Location = New System.Drawing.Point(246, 297)
        Me.txtTotalGratuityPayable.Name = "txtTotalGratuityPayable"
        Me.txtTotalGratuityPayable.Size = New System.Drawing.Size(121, 21)
        Me.txtTotalGratuityPayable.TabIndex = 36
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(526, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(193, 34)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "Amount of gratuity claimed by the applicant"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(14, 297)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(213, 17)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "Total gratuity payable to the employee"
        '
        'cboBasisOfClaim
        '
        Me.cboBasisOfClaim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBasisOfClaim.FormattingEnabled = True
        Me.cboBasisOfClaim.Items.AddRange(New Object() {"Death", "Retirement", "Resignation", "Superannuation", "Disablement of Employee"})
        Me.cboBasisOfClaim.Location = New System.Drawing.Point(246, 19)
        Me.cboBasisOfClaim.Name = "cboBasisOfClaim"
        Me.cboBasisOfClaim.Size = New System.Drawing.Size(121, 23)
        Me.cboBasisOfClaim.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Basis of claim"
        '
        'frmFormN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 689)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormN"
        Me.Text = "Form-N (Application for Direction)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboApplicant As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtApplicantAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents cboBasisOfClaim As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOfGratuityClaimed As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalGratuityPayable As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeOn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtWithEffectFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtContineousService As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceCompletionYears As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtResignationOn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSuperannuationOn As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtRule2 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtUnderClause2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoticeDate2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtRule1 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtUnderClause1 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtNoticeDate1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtDateOfSubmitionOfApplication As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtApplicationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtApplication As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtDeathWitness As System.Windows.Forms.TextBox
    Friend WithEvents txtCausesOfDeath As System.Windows.Forms.TextBox
    Friend WithEvents txtDeathDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtWages As System.Windows.Forms.TextBox
    Friend WithEvents txtDateOfTermination As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAppointmentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtPostWithSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents cboEmployeeMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtAddressOfEmployee As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboCausesOfTermination As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtWitnessForHavingLegalHeir As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtdateOfRecordingNomination As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtPercentageOfGratuityPayableToNominee As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents cboApplicantName As System.Windows.Forms.ComboBox
    Friend WithEvents txtResignation As System.Windows.Forms.TextBox
    Friend WithEvents txtApplicantAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployeeAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
    Friend WithEvents btnFillFromSaved As System.Windows.Forms.Button
End Class
