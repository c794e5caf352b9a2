<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeductorPFESICDetails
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
        Me.grpPF = New System.Windows.Forms.GroupBox()
        Me.lblCodeNo = New System.Windows.Forms.Label()
        Me.txtCodeNo = New System.Windows.Forms.TextBox()
        Me.lblPFRegistrationNo = New System.Windows.Forms.Label()
        Me.txtPFRegistrationNo = New System.Windows.Forms.TextBox()
        Me.lblGroupCode = New System.Windows.Forms.Label()
        Me.txtGroupCode = New System.Windows.Forms.TextBox()
        Me.lblPFRegistrationDate = New System.Windows.Forms.Label()
        Me.mskPFRegistrationDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPFContributionRate = New System.Windows.Forms.Label()
        Me.txtPFContributionRate = New System.Windows.Forms.TextBox()
        Me.lblPFEXTN = New System.Windows.Forms.Label()
        Me.txtPFEXTN = New System.Windows.Forms.TextBox()
        Me.lblPFVOLPEN = New System.Windows.Forms.Label()
        Me.txtPFVOLPEN = New System.Windows.Forms.TextBox()
        Me.grpESIC = New System.Windows.Forms.GroupBox()
        Me.lblESICRegDate = New System.Windows.Forms.Label()
        Me.mskESICRegDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblESICEmployerContributionRate = New System.Windows.Forms.Label()
        Me.txtESICEmployerContributionRate = New System.Windows.Forms.TextBox()
        Me.lblESICEmployeeContributionRate = New System.Windows.Forms.Label()
        Me.txtESICEmployeeContributionRate = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpPF.SuspendLayout()
        Me.grpESIC.SuspendLayout()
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
        Me.Label1.Text = "PF / ESIC Details of Establishment"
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
        'grpPF
        '
        Me.grpPF.Controls.Add(Me.lblCodeNo)
        Me.grpPF.Controls.Add(Me.txtCodeNo)
        Me.grpPF.Controls.Add(Me.lblPFRegistrationNo)
        Me.grpPF.Controls.Add(Me.txtPFRegistrationNo)
        Me.grpPF.Controls.Add(Me.lblGroupCode)
        Me.grpPF.Controls.Add(Me.txtGroupCode)
        Me.grpPF.Controls.Add(Me.lblPFRegistrationDate)
        Me.grpPF.Controls.Add(Me.mskPFRegistrationDate)
        Me.grpPF.Controls.Add(Me.lblPFContributionRate)
        Me.grpPF.Controls.Add(Me.txtPFContributionRate)
        Me.grpPF.Controls.Add(Me.lblPFEXTN)
        Me.grpPF.Controls.Add(Me.txtPFEXTN)
        Me.grpPF.Controls.Add(Me.lblPFVOLPEN)
        Me.grpPF.Controls.Add(Me.txtPFVOLPEN)
        Me.grpPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpPF.Location = New System.Drawing.Point(149, 64)
        Me.grpPF.Name = "grpPF"
        Me.grpPF.Size = New System.Drawing.Size(716, 250)
        Me.grpPF.Text = "PF"
        '
        'lblCodeNo
        '
        Me.lblCodeNo.AutoSize = True
        Me.lblCodeNo.ForeColor = System.Drawing.Color.Black
        Me.lblCodeNo.Location = New System.Drawing.Point(12, 27)
        Me.lblCodeNo.Name = "lblCodeNo"
        Me.lblCodeNo.Text = "Establishment Code No."
        '
        'txtCodeNo
        '
        Me.txtCodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodeNo.Location = New System.Drawing.Point(182, 24)
        Me.txtCodeNo.MaxLength = 100
        Me.txtCodeNo.Name = "txtCodeNo"
        Me.txtCodeNo.Size = New System.Drawing.Size(200, 20)
        Me.txtCodeNo.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCodeNo, "PF establishment code, as on the challan and the returns")
        '
        'lblPFRegistrationNo
        '
        Me.lblPFRegistrationNo.AutoSize = True
        Me.lblPFRegistrationNo.ForeColor = System.Drawing.Color.Black
        Me.lblPFRegistrationNo.Location = New System.Drawing.Point(12, 55)
        Me.lblPFRegistrationNo.Name = "lblPFRegistrationNo"
        Me.lblPFRegistrationNo.Text = "PF Registration No."
        '
        'txtPFRegistrationNo
        '
        Me.txtPFRegistrationNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFRegistrationNo.Location = New System.Drawing.Point(182, 52)
        Me.txtPFRegistrationNo.MaxLength = 100
        Me.txtPFRegistrationNo.Name = "txtPFRegistrationNo"
        Me.txtPFRegistrationNo.Size = New System.Drawing.Size(200, 20)
        Me.txtPFRegistrationNo.TabIndex = 2
        '
        'lblGroupCode
        '
        Me.lblGroupCode.AutoSize = True
        Me.lblGroupCode.ForeColor = System.Drawing.Color.Black
        Me.lblGroupCode.Location = New System.Drawing.Point(12, 83)
        Me.lblGroupCode.Name = "lblGroupCode"
        Me.lblGroupCode.Text = "Account Group No."
        '
        'txtGroupCode
        '
        Me.txtGroupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupCode.Location = New System.Drawing.Point(182, 80)
        Me.txtGroupCode.MaxLength = 100
        Me.txtGroupCode.Name = "txtGroupCode"
        Me.txtGroupCode.Size = New System.Drawing.Size(200, 20)
        Me.txtGroupCode.TabIndex = 3
        '
        'lblPFRegistrationDate
        '
        Me.lblPFRegistrationDate.AutoSize = True
        Me.lblPFRegistrationDate.ForeColor = System.Drawing.Color.Black
        Me.lblPFRegistrationDate.Location = New System.Drawing.Point(12, 111)
        Me.lblPFRegistrationDate.Name = "lblPFRegistrationDate"
        Me.lblPFRegistrationDate.Text = "Registration Date"
        '
        'mskPFRegistrationDate
        '
        Me.mskPFRegistrationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPFRegistrationDate.Location = New System.Drawing.Point(182, 108)
        Me.mskPFRegistrationDate.Mask = "##/##/####"
        Me.mskPFRegistrationDate.Name = "mskPFRegistrationDate"
        Me.mskPFRegistrationDate.Size = New System.Drawing.Size(100, 20)
        Me.mskPFRegistrationDate.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.mskPFRegistrationDate, "PF applies to salaries from this date (dd/mm/yyyy)")
        '
        'lblPFContributionRate
        '
        Me.lblPFContributionRate.AutoSize = True
        Me.lblPFContributionRate.ForeColor = System.Drawing.Color.Black
        Me.lblPFContributionRate.Location = New System.Drawing.Point(12, 139)
        Me.lblPFContributionRate.Name = "lblPFContributionRate"
        Me.lblPFContributionRate.Text = "Contribution Rate (%)"
        '
        'txtPFContributionRate
        '
        Me.txtPFContributionRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFContributionRate.Location = New System.Drawing.Point(182, 136)
        Me.txtPFContributionRate.MaxLength = 6
        Me.txtPFContributionRate.Name = "txtPFContributionRate"
        Me.txtPFContributionRate.Size = New System.Drawing.Size(100, 20)
        Me.txtPFContributionRate.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtPFContributionRate, "Blank: 12 %")
        '
        'lblPFEXTN
        '
        Me.lblPFEXTN.AutoSize = True
        Me.lblPFEXTN.ForeColor = System.Drawing.Color.Black
        Me.lblPFEXTN.Location = New System.Drawing.Point(12, 167)
        Me.lblPFEXTN.Name = "lblPFEXTN"
        Me.lblPFEXTN.Text = "Establishment Extension"
        '
        'txtPFEXTN
        '
        Me.txtPFEXTN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFEXTN.Location = New System.Drawing.Point(182, 164)
        Me.txtPFEXTN.MaxLength = 1
        Me.txtPFEXTN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPFEXTN.Name = "txtPFEXTN"
        Me.txtPFEXTN.Size = New System.Drawing.Size(40, 20)
        Me.txtPFEXTN.TabIndex = 6
        '
        'lblPFVOLPEN
        '
        Me.lblPFVOLPEN.AutoSize = True
        Me.lblPFVOLPEN.ForeColor = System.Drawing.Color.Black
        Me.lblPFVOLPEN.Location = New System.Drawing.Point(12, 195)
        Me.lblPFVOLPEN.Name = "lblPFVOLPEN"
        Me.lblPFVOLPEN.Text = "Voluntary Pension (Y / N)"
        '
        'txtPFVOLPEN
        '
        Me.txtPFVOLPEN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPFVOLPEN.Location = New System.Drawing.Point(182, 192)
        Me.txtPFVOLPEN.MaxLength = 1
        Me.txtPFVOLPEN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPFVOLPEN.Name = "txtPFVOLPEN"
        Me.txtPFVOLPEN.Size = New System.Drawing.Size(40, 20)
        Me.txtPFVOLPEN.TabIndex = 7
        '
        'grpESIC
        '
        Me.grpESIC.Controls.Add(Me.lblESICRegDate)
        Me.grpESIC.Controls.Add(Me.mskESICRegDate)
        Me.grpESIC.Controls.Add(Me.lblESICEmployerContributionRate)
        Me.grpESIC.Controls.Add(Me.txtESICEmployerContributionRate)
        Me.grpESIC.Controls.Add(Me.lblESICEmployeeContributionRate)
        Me.grpESIC.Controls.Add(Me.txtESICEmployeeContributionRate)
        Me.grpESIC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpESIC.Location = New System.Drawing.Point(149, 324)
        Me.grpESIC.Name = "grpESIC"
        Me.grpESIC.Size = New System.Drawing.Size(716, 120)
        Me.grpESIC.Text = "ESIC"
        '
        'lblESICRegDate
        '
        Me.lblESICRegDate.AutoSize = True
        Me.lblESICRegDate.ForeColor = System.Drawing.Color.Black
        Me.lblESICRegDate.Location = New System.Drawing.Point(12, 27)
        Me.lblESICRegDate.Name = "lblESICRegDate"
        Me.lblESICRegDate.Text = "Registration Date"
        '
        'mskESICRegDate
        '
        Me.mskESICRegDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskESICRegDate.Location = New System.Drawing.Point(182, 24)
        Me.mskESICRegDate.Mask = "##/##/####"
        Me.mskESICRegDate.Name = "mskESICRegDate"
        Me.mskESICRegDate.Size = New System.Drawing.Size(100, 20)
        Me.mskESICRegDate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.mskESICRegDate, "ESIC applies to salaries from this date (dd/mm/yyyy)")
        '
        'lblESICEmployerContributionRate
        '
        Me.lblESICEmployerContributionRate.AutoSize = True
        Me.lblESICEmployerContributionRate.ForeColor = System.Drawing.Color.Black
        Me.lblESICEmployerContributionRate.Location = New System.Drawing.Point(12, 55)
        Me.lblESICEmployerContributionRate.Name = "lblESICEmployerContributionRate"
        Me.lblESICEmployerContributionRate.Text = "Employer Contribution Rate (%)"
        '
        'txtESICEmployerContributionRate
        '
        Me.txtESICEmployerContributionRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESICEmployerContributionRate.Location = New System.Drawing.Point(182, 52)
        Me.txtESICEmployerContributionRate.MaxLength = 6
        Me.txtESICEmployerContributionRate.Name = "txtESICEmployerContributionRate"
        Me.txtESICEmployerContributionRate.Size = New System.Drawing.Size(100, 20)
        Me.txtESICEmployerContributionRate.TabIndex = 9
        '
        'lblESICEmployeeContributionRate
        '
        Me.lblESICEmployeeContributionRate.AutoSize = True
        Me.lblESICEmployeeContributionRate.ForeColor = System.Drawing.Color.Black
        Me.lblESICEmployeeContributionRate.Location = New System.Drawing.Point(12, 83)
        Me.lblESICEmployeeContributionRate.Name = "lblESICEmployeeContributionRate"
        Me.lblESICEmployeeContributionRate.Text = "Employee Contribution Rate (%)"
        '
        'txtESICEmployeeContributionRate
        '
        Me.txtESICEmployeeContributionRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtESICEmployeeContributionRate.Location = New System.Drawing.Point(182, 80)
        Me.txtESICEmployeeContributionRate.MaxLength = 6
        Me.txtESICEmployeeContributionRate.Name = "txtESICEmployeeContributionRate"
        Me.txtESICEmployeeContributionRate.Size = New System.Drawing.Size(100, 20)
        Me.txtESICEmployeeContributionRate.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtESICEmployeeContributionRate, "Blank: 1.75 %")
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(640, 460)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 24)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click To save PF / ESIC Details")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(708, 460)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel Without Saving Details")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmDeductorPFESICDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbldeductorname)
        Me.Controls.Add(Me.grpPF)
        Me.Controls.Add(Me.grpESIC)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeductorPFESICDetails"
        Me.Text = "PF / ESIC Details."
        Me.grpPF.ResumeLayout(False)
        Me.grpPF.PerformLayout()
        Me.grpESIC.ResumeLayout(False)
        Me.grpESIC.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbldeductorname As System.Windows.Forms.Label
    Friend WithEvents grpPF As System.Windows.Forms.GroupBox
    Friend WithEvents lblCodeNo As System.Windows.Forms.Label
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPFRegistrationNo As System.Windows.Forms.Label
    Friend WithEvents txtPFRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupCode As System.Windows.Forms.Label
    Friend WithEvents txtGroupCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPFRegistrationDate As System.Windows.Forms.Label
    Friend WithEvents mskPFRegistrationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblPFContributionRate As System.Windows.Forms.Label
    Friend WithEvents txtPFContributionRate As System.Windows.Forms.TextBox
    Friend WithEvents lblPFEXTN As System.Windows.Forms.Label
    Friend WithEvents txtPFEXTN As System.Windows.Forms.TextBox
    Friend WithEvents lblPFVOLPEN As System.Windows.Forms.Label
    Friend WithEvents txtPFVOLPEN As System.Windows.Forms.TextBox
    Friend WithEvents grpESIC As System.Windows.Forms.GroupBox
    Friend WithEvents lblESICRegDate As System.Windows.Forms.Label
    Friend WithEvents mskESICRegDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblESICEmployerContributionRate As System.Windows.Forms.Label
    Friend WithEvents txtESICEmployerContributionRate As System.Windows.Forms.TextBox
    Friend WithEvents lblESICEmployeeContributionRate As System.Windows.Forms.Label
    Friend WithEvents txtESICEmployeeContributionRate As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
