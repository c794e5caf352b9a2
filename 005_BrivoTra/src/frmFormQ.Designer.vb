<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormQ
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFiilFromSave = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboApplicantName = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtApplicantAddress1 = New System.Windows.Forms.TextBox
        Me.txtApplicantAddress2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSerialNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.mskApplicationDate = New System.Windows.Forms.MaskedTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAmountOfGratuityClaimed = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.mskNoticeIssuedDate = New System.Windows.Forms.MaskedTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.mskHearingDate = New System.Windows.Forms.MaskedTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtFindingsWithDate = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAmountAwarded = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCostAwarded = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.mskIssueOfFinalNoticeDate = New System.Windows.Forms.MaskedTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.mskAppealDate = New System.Windows.Forms.MaskedTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtDecision = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.mskGratuityPaymentDate = New System.Windows.Forms.MaskedTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboPaymentMode = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.mskRecoveryCertificateIssueDate = New System.Windows.Forms.MaskedTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.mskRecoveryDate = New System.Windows.Forms.MaskedTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.mskGratuityRecoveryReceiptDate = New System.Windows.Forms.MaskedTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtOtherRemarks = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtEmployerName = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtEmployerAddress1 = New System.Windows.Forms.TextBox
        Me.txtEmployerAddress2 = New System.Windows.Forms.TextBox
        Me.txtEmployerAddress3 = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFiilFromSave)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 71)
        Me.Panel1.TabIndex = 16
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(434, 52)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(139, 13)
        Me.lblFiilFromSave.TabIndex = 42
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(367, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "[Register of Applications for Payment of Gratuity]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(442, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM ‘Q’"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(696, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 200
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(753, 42)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 201
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(810, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 202
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(867, 42)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 203
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(924, 42)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 204
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.cboApplicantName)
        Me.Panel2.Controls.Add(Me.txtApplicantAddress1)
        Me.Panel2.Controls.Add(Me.txtApplicantAddress2)
        Me.Panel2.Controls.Add(Me.txtSerialNo)
        Me.Panel2.Controls.Add(Me.mskApplicationDate)
        Me.Panel2.Controls.Add(Me.txtAmountOfGratuityClaimed)
        Me.Panel2.Controls.Add(Me.mskNoticeIssuedDate)
        Me.Panel2.Controls.Add(Me.mskHearingDate)
        Me.Panel2.Controls.Add(Me.txtFindingsWithDate)
        Me.Panel2.Controls.Add(Me.txtAmountAwarded)
        Me.Panel2.Controls.Add(Me.txtCostAwarded)
        Me.Panel2.Controls.Add(Me.mskIssueOfFinalNoticeDate)
        Me.Panel2.Controls.Add(Me.mskAppealDate)
        Me.Panel2.Controls.Add(Me.txtDecision)
        Me.Panel2.Controls.Add(Me.mskGratuityPaymentDate)
        Me.Panel2.Controls.Add(Me.cboPaymentMode)
        Me.Panel2.Controls.Add(Me.mskRecoveryCertificateIssueDate)
        Me.Panel2.Controls.Add(Me.mskRecoveryDate)
        Me.Panel2.Controls.Add(Me.mskGratuityRecoveryReceiptDate)
        Me.Panel2.Controls.Add(Me.txtOtherRemarks)
        Me.Panel2.Controls.Add(Me.txtEmployerName)
        Me.Panel2.Controls.Add(Me.txtEmployerAddress1)
        Me.Panel2.Controls.Add(Me.txtEmployerAddress2)
        Me.Panel2.Controls.Add(Me.txtEmployerAddress3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 394)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 18)
        Me.Label4.Text = "Applicant's name"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(495, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 18)
        Me.Label5.Text = "Applicant's address"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(495, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 18)
        Me.Label6.Text = "Serial No."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 18)
        Me.Label7.Text = "Date of application"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(495, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 18)
        Me.Label8.Text = "Amount of gratuity claimed"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(205, 18)
        Me.Label9.Text = "Date of issue of notice"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(495, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(205, 18)
        Me.Label10.Text = "Date of hearing"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 18)
        Me.Label11.Text = "Findings with date"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(495, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 18)
        Me.Label12.Text = "Amount awarded"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 18)
        Me.Label13.Text = "Cost awarded"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(495, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(205, 18)
        Me.Label14.Text = "Date of issue of final notice"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(205, 18)
        Me.Label15.Text = "Date of appeal, if any"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(495, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(205, 18)
        Me.Label16.Text = "Decision in appeal"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 206)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(205, 18)
        Me.Label17.Text = "Date of payment of gratuity"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(495, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(205, 18)
        Me.Label18.Text = "Mode of payment"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 233)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 18)
        Me.Label19.Text = "Date of recovery certificate"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(495, 233)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(205, 18)
        Me.Label20.Text = "Date of recovery"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 260)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(205, 18)
        Me.Label21.Text = "Date of receipt of recovered gratuity"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(495, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(205, 18)
        Me.Label22.Text = "Remarks"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 287)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(205, 18)
        Me.Label23.Text = "Employer's name"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(495, 287)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(205, 18)
        Me.Label24.Text = "Employer's address"
        '
        'cboApplicantName
        '
        Me.cboApplicantName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplicantName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApplicantName.Location = New System.Drawing.Point(225, 15)
        Me.cboApplicantName.Name = "cboApplicantName"
        Me.cboApplicantName.Size = New System.Drawing.Size(250, 21)
        Me.cboApplicantName.TabIndex = 1
        '
        'txtApplicantAddress1
        '
        Me.txtApplicantAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplicantAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicantAddress1.Location = New System.Drawing.Point(705, 15)
        Me.txtApplicantAddress1.Name = "txtApplicantAddress1"
        Me.txtApplicantAddress1.Size = New System.Drawing.Size(250, 21)
        Me.txtApplicantAddress1.TabIndex = 2
        '
        'txtApplicantAddress2
        '
        Me.txtApplicantAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplicantAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicantAddress2.Location = New System.Drawing.Point(225, 42)
        Me.txtApplicantAddress2.Name = "txtApplicantAddress2"
        Me.txtApplicantAddress2.Size = New System.Drawing.Size(250, 21)
        Me.txtApplicantAddress2.TabIndex = 3
        '
        'txtSerialNo
        '
        Me.txtSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNo.Location = New System.Drawing.Point(705, 42)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(250, 21)
        Me.txtSerialNo.TabIndex = 4
        '
        'mskApplicationDate
        '
        Me.mskApplicationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskApplicationDate.Mask = "00/00/0000"
        Me.mskApplicationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskApplicationDate.Location = New System.Drawing.Point(225, 69)
        Me.mskApplicationDate.Name = "mskApplicationDate"
        Me.mskApplicationDate.Size = New System.Drawing.Size(250, 21)
        Me.mskApplicationDate.TabIndex = 5
        '
        'txtAmountOfGratuityClaimed
        '
        Me.txtAmountOfGratuityClaimed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountOfGratuityClaimed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOfGratuityClaimed.Location = New System.Drawing.Point(705, 69)
        Me.txtAmountOfGratuityClaimed.Name = "txtAmountOfGratuityClaimed"
        Me.txtAmountOfGratuityClaimed.Size = New System.Drawing.Size(250, 21)
        Me.txtAmountOfGratuityClaimed.TabIndex = 6
        '
        'mskNoticeIssuedDate
        '
        Me.mskNoticeIssuedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskNoticeIssuedDate.Mask = "00/00/0000"
        Me.mskNoticeIssuedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskNoticeIssuedDate.Location = New System.Drawing.Point(225, 96)
        Me.mskNoticeIssuedDate.Name = "mskNoticeIssuedDate"
        Me.mskNoticeIssuedDate.Size = New System.Drawing.Size(250, 21)
        Me.mskNoticeIssuedDate.TabIndex = 7
        '
        'mskHearingDate
        '
        Me.mskHearingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskHearingDate.Mask = "00/00/0000"
        Me.mskHearingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHearingDate.Location = New System.Drawing.Point(705, 96)
        Me.mskHearingDate.Name = "mskHearingDate"
        Me.mskHearingDate.Size = New System.Drawing.Size(250, 21)
        Me.mskHearingDate.TabIndex = 8
        '
        'txtFindingsWithDate
        '
        Me.txtFindingsWithDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFindingsWithDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFindingsWithDate.Location = New System.Drawing.Point(225, 123)
        Me.txtFindingsWithDate.Name = "txtFindingsWithDate"
        Me.txtFindingsWithDate.Size = New System.Drawing.Size(250, 21)
        Me.txtFindingsWithDate.TabIndex = 9
        '
        'txtAmountAwarded
        '
        Me.txtAmountAwarded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountAwarded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountAwarded.Location = New System.Drawing.Point(705, 123)
        Me.txtAmountAwarded.Name = "txtAmountAwarded"
        Me.txtAmountAwarded.Size = New System.Drawing.Size(250, 21)
        Me.txtAmountAwarded.TabIndex = 10
        '
        'txtCostAwarded
        '
        Me.txtCostAwarded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostAwarded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostAwarded.Location = New System.Drawing.Point(225, 150)
        Me.txtCostAwarded.Name = "txtCostAwarded"
        Me.txtCostAwarded.Size = New System.Drawing.Size(250, 21)
        Me.txtCostAwarded.TabIndex = 11
        '
        'mskIssueOfFinalNoticeDate
        '
        Me.mskIssueOfFinalNoticeDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskIssueOfFinalNoticeDate.Mask = "00/00/0000"
        Me.mskIssueOfFinalNoticeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskIssueOfFinalNoticeDate.Location = New System.Drawing.Point(705, 150)
        Me.mskIssueOfFinalNoticeDate.Name = "mskIssueOfFinalNoticeDate"
        Me.mskIssueOfFinalNoticeDate.Size = New System.Drawing.Size(250, 21)
        Me.mskIssueOfFinalNoticeDate.TabIndex = 12
        '
        'mskAppealDate
        '
        Me.mskAppealDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAppealDate.Mask = "00/00/0000"
        Me.mskAppealDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAppealDate.Location = New System.Drawing.Point(225, 177)
        Me.mskAppealDate.Name = "mskAppealDate"
        Me.mskAppealDate.Size = New System.Drawing.Size(250, 21)
        Me.mskAppealDate.TabIndex = 13
        '
        'txtDecision
        '
        Me.txtDecision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDecision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecision.Location = New System.Drawing.Point(705, 177)
        Me.txtDecision.Name = "txtDecision"
        Me.txtDecision.Size = New System.Drawing.Size(250, 21)
        Me.txtDecision.TabIndex = 14
        '
        'mskGratuityPaymentDate
        '
        Me.mskGratuityPaymentDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskGratuityPaymentDate.Mask = "00/00/0000"
        Me.mskGratuityPaymentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskGratuityPaymentDate.Location = New System.Drawing.Point(225, 204)
        Me.mskGratuityPaymentDate.Name = "mskGratuityPaymentDate"
        Me.mskGratuityPaymentDate.Size = New System.Drawing.Size(250, 21)
        Me.mskGratuityPaymentDate.TabIndex = 15
        '
        'cboPaymentMode
        '
        Me.cboPaymentMode.Items.AddRange(New Object() {"Cash", "Cheque", "Demand Draft", "Bank Transfer"})
        Me.cboPaymentMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentMode.Location = New System.Drawing.Point(705, 204)
        Me.cboPaymentMode.Name = "cboPaymentMode"
        Me.cboPaymentMode.Size = New System.Drawing.Size(250, 21)
        Me.cboPaymentMode.TabIndex = 16
        '
        'mskRecoveryCertificateIssueDate
        '
        Me.mskRecoveryCertificateIssueDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskRecoveryCertificateIssueDate.Mask = "00/00/0000"
        Me.mskRecoveryCertificateIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskRecoveryCertificateIssueDate.Location = New System.Drawing.Point(225, 231)
        Me.mskRecoveryCertificateIssueDate.Name = "mskRecoveryCertificateIssueDate"
        Me.mskRecoveryCertificateIssueDate.Size = New System.Drawing.Size(250, 21)
        Me.mskRecoveryCertificateIssueDate.TabIndex = 17
        '
        'mskRecoveryDate
        '
        Me.mskRecoveryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskRecoveryDate.Mask = "00/00/0000"
        Me.mskRecoveryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskRecoveryDate.Location = New System.Drawing.Point(705, 231)
        Me.mskRecoveryDate.Name = "mskRecoveryDate"
        Me.mskRecoveryDate.Size = New System.Drawing.Size(250, 21)
        Me.mskRecoveryDate.TabIndex = 18
        '
        'mskGratuityRecoveryReceiptDate
        '
        Me.mskGratuityRecoveryReceiptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskGratuityRecoveryReceiptDate.Mask = "00/00/0000"
        Me.mskGratuityRecoveryReceiptDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskGratuityRecoveryReceiptDate.Location = New System.Drawing.Point(225, 258)
        Me.mskGratuityRecoveryReceiptDate.Name = "mskGratuityRecoveryReceiptDate"
        Me.mskGratuityRecoveryReceiptDate.Size = New System.Drawing.Size(250, 21)
        Me.mskGratuityRecoveryReceiptDate.TabIndex = 19
        '
        'txtOtherRemarks
        '
        Me.txtOtherRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherRemarks.Location = New System.Drawing.Point(705, 258)
        Me.txtOtherRemarks.Name = "txtOtherRemarks"
        Me.txtOtherRemarks.Size = New System.Drawing.Size(250, 21)
        Me.txtOtherRemarks.TabIndex = 20
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(225, 285)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerName.TabIndex = 21
        '
        'txtEmployerAddress1
        '
        Me.txtEmployerAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress1.Location = New System.Drawing.Point(705, 285)
        Me.txtEmployerAddress1.Name = "txtEmployerAddress1"
        Me.txtEmployerAddress1.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAddress1.TabIndex = 22
        '
        'txtEmployerAddress2
        '
        Me.txtEmployerAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress2.Location = New System.Drawing.Point(225, 312)
        Me.txtEmployerAddress2.Name = "txtEmployerAddress2"
        Me.txtEmployerAddress2.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAddress2.TabIndex = 23
        '
        'txtEmployerAddress3
        '
        Me.txtEmployerAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress3.Location = New System.Drawing.Point(705, 312)
        Me.txtEmployerAddress3.Name = "txtEmployerAddress3"
        Me.txtEmployerAddress3.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAddress3.TabIndex = 24
        '
        'frmFormQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 465)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmFormQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FORM ‘Q’"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboApplicantName As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtApplicantAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtApplicantAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mskApplicationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOfGratuityClaimed As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mskNoticeIssuedDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mskHearingDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFindingsWithDate As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAmountAwarded As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCostAwarded As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mskIssueOfFinalNoticeDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents mskAppealDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDecision As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents mskGratuityPaymentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents mskRecoveryCertificateIssueDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mskRecoveryDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents mskGratuityRecoveryReceiptDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtOtherRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAddress3 As System.Windows.Forms.TextBox
End Class
