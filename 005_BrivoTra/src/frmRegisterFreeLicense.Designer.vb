<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterFreeLicense
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegisterFreeLicense))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskMobileNo = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRegisterForFreeLicenseAndSendOTP = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOTP = New System.Windows.Forms.TextBox()
        Me.btnVerifyOTP = New System.Windows.Forms.Button()
        Me.btnExistingUser = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtClientPassword = New System.Windows.Forms.TextBox()
        Me.grpRegisterProduct = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtClientCity = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.grpNewClientInfo = New System.Windows.Forms.GroupBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.grpRegisterProduct.SuspendLayout()
        Me.grpNewClientInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(129, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TaxPro EnterPrize ( Free Version )"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "e-Mail ID *"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(171, 37)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(415, 26)
        Me.txtEmail.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 73)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Mobile No.  *"
        '
        'mskMobileNo
        '
        Me.mskMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskMobileNo.Location = New System.Drawing.Point(171, 68)
        Me.mskMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskMobileNo.Mask = "##########"
        Me.mskMobileNo.Name = "mskMobileNo"
        Me.mskMobileNo.Size = New System.Drawing.Size(135, 26)
        Me.mskMobileNo.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(167, 99)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(OTP will be send on e-Mail ID and Mobile)"
        '
        'btnRegisterForFreeLicenseAndSendOTP
        '
        Me.btnRegisterForFreeLicenseAndSendOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegisterForFreeLicenseAndSendOTP.Location = New System.Drawing.Point(315, 67)
        Me.btnRegisterForFreeLicenseAndSendOTP.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegisterForFreeLicenseAndSendOTP.Name = "btnRegisterForFreeLicenseAndSendOTP"
        Me.btnRegisterForFreeLicenseAndSendOTP.Size = New System.Drawing.Size(272, 32)
        Me.btnRegisterForFreeLicenseAndSendOTP.TabIndex = 6
        Me.btnRegisterForFreeLicenseAndSendOTP.Text = "&Send OTP"
        Me.btnRegisterForFreeLicenseAndSendOTP.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 126)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Enter OTP *"
        '
        'txtOTP
        '
        Me.txtOTP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOTP.Location = New System.Drawing.Point(169, 122)
        Me.txtOTP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOTP.Name = "txtOTP"
        Me.txtOTP.ReadOnly = True
        Me.txtOTP.Size = New System.Drawing.Size(137, 26)
        Me.txtOTP.TabIndex = 8
        '
        'btnVerifyOTP
        '
        Me.btnVerifyOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerifyOTP.Location = New System.Drawing.Point(13, 15)
        Me.btnVerifyOTP.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyOTP.Name = "btnVerifyOTP"
        Me.btnVerifyOTP.Size = New System.Drawing.Size(272, 32)
        Me.btnVerifyOTP.TabIndex = 9
        Me.btnVerifyOTP.Text = "Register Product"
        Me.btnVerifyOTP.UseVisualStyleBackColor = True
        '
        'btnExistingUser
        '
        Me.btnExistingUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExistingUser.Location = New System.Drawing.Point(293, 15)
        Me.btnExistingUser.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExistingUser.Name = "btnExistingUser"
        Me.btnExistingUser.Size = New System.Drawing.Size(279, 32)
        Me.btnExistingUser.TabIndex = 10
        Me.btnExistingUser.Text = "I am Existing License User"
        Me.btnExistingUser.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 19)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Name :"
        '
        'txtClientName
        '
        Me.txtClientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientName.Location = New System.Drawing.Point(188, 15)
        Me.txtClientName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(387, 26)
        Me.txtClientName.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 47)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 18)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Password to Set  * :"
        '
        'txtClientPassword
        '
        Me.txtClientPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientPassword.Location = New System.Drawing.Point(188, 43)
        Me.txtClientPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientPassword.Name = "txtClientPassword"
        Me.txtClientPassword.Size = New System.Drawing.Size(387, 26)
        Me.txtClientPassword.TabIndex = 14
        '
        'grpRegisterProduct
        '
        Me.grpRegisterProduct.Controls.Add(Me.btnExistingUser)
        Me.grpRegisterProduct.Controls.Add(Me.btnVerifyOTP)
        Me.grpRegisterProduct.Location = New System.Drawing.Point(-2, 298)
        Me.grpRegisterProduct.Name = "grpRegisterProduct"
        Me.grpRegisterProduct.Size = New System.Drawing.Size(619, 54)
        Me.grpRegisterProduct.TabIndex = 15
        Me.grpRegisterProduct.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 74)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 18)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "City :"
        '
        'txtClientCity
        '
        Me.txtClientCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientCity.Location = New System.Drawing.Point(188, 70)
        Me.txtClientCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientCity.Name = "txtClientCity"
        Me.txtClientCity.Size = New System.Drawing.Size(387, 26)
        Me.txtClientCity.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 100)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 18)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "State :"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"Andaman and Nicobar Islands", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Foreign Country", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Ladakh", "Lakshadweep Islands", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Other Territory", "Pondicherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.cboState.Location = New System.Drawing.Point(188, 97)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(387, 28)
        Me.cboState.TabIndex = 19
        '
        'grpNewClientInfo
        '
        Me.grpNewClientInfo.Controls.Add(Me.cboState)
        Me.grpNewClientInfo.Controls.Add(Me.Label6)
        Me.grpNewClientInfo.Controls.Add(Me.Label9)
        Me.grpNewClientInfo.Controls.Add(Me.txtClientName)
        Me.grpNewClientInfo.Controls.Add(Me.txtClientCity)
        Me.grpNewClientInfo.Controls.Add(Me.Label7)
        Me.grpNewClientInfo.Controls.Add(Me.Label8)
        Me.grpNewClientInfo.Controls.Add(Me.txtClientPassword)
        Me.grpNewClientInfo.Location = New System.Drawing.Point(12, 152)
        Me.grpNewClientInfo.Name = "grpNewClientInfo"
        Me.grpNewClientInfo.Size = New System.Drawing.Size(588, 128)
        Me.grpNewClientInfo.TabIndex = 20
        Me.grpNewClientInfo.TabStop = False
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.SystemColors.Info
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Location = New System.Drawing.Point(0, 356)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(617, 94)
        Me.txtLog.TabIndex = 21
        '
        'frmRegisterFreeLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(627, 460)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.grpNewClientInfo)
        Me.Controls.Add(Me.grpRegisterProduct)
        Me.Controls.Add(Me.txtOTP)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnRegisterForFreeLicenseAndSendOTP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskMobileNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegisterFreeLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro EnterPrize ( Free Version )"
        Me.grpRegisterProduct.ResumeLayout(False)
        Me.grpNewClientInfo.ResumeLayout(False)
        Me.grpNewClientInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents mskMobileNo As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnRegisterForFreeLicenseAndSendOTP As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtOTP As TextBox
    Friend WithEvents btnVerifyOTP As Button
    Friend WithEvents btnExistingUser As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents txtClientName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtClientPassword As TextBox
    Friend WithEvents grpRegisterProduct As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtClientCity As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cboState As ComboBox
    Friend WithEvents grpNewClientInfo As GroupBox
    Friend WithEvents txtLog As TextBox
End Class
