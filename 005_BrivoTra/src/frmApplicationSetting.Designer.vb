<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplicationSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplicationSetting))
        Me.optLANInstallation = New System.Windows.Forms.RadioButton()
        Me.optWANInstallation = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDBPath = New System.Windows.Forms.Label()
        Me.txtConnectionString = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtuserId = New System.Windows.Forms.TextBox()
        Me.txtServername = New System.Windows.Forms.TextBox()
        Me.cboAuthenticationMode = New System.Windows.Forms.ComboBox()
        Me.cboServerType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSiteKeyServerPCName = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.chkApplyColorTheme = New System.Windows.Forms.CheckBox()
        Me.chkIsDatabaseCloudHosted = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'optLANInstallation
        '
        Me.optLANInstallation.AutoSize = True
        Me.optLANInstallation.BackColor = System.Drawing.Color.Transparent
        Me.optLANInstallation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optLANInstallation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLANInstallation.Location = New System.Drawing.Point(29, 15)
        Me.optLANInstallation.Margin = New System.Windows.Forms.Padding(4)
        Me.optLANInstallation.Name = "optLANInstallation"
        Me.optLANInstallation.Size = New System.Drawing.Size(254, 22)
        Me.optLANInstallation.TabIndex = 0
        Me.optLANInstallation.TabStop = True
        Me.optLANInstallation.Text = "TaxPro EnterPrize LAN Installation"
        Me.optLANInstallation.UseVisualStyleBackColor = False
        '
        'optWANInstallation
        '
        Me.optWANInstallation.AutoSize = True
        Me.optWANInstallation.BackColor = System.Drawing.Color.Transparent
        Me.optWANInstallation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optWANInstallation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWANInstallation.Location = New System.Drawing.Point(319, 15)
        Me.optWANInstallation.Margin = New System.Windows.Forms.Padding(4)
        Me.optWANInstallation.Name = "optWANInstallation"
        Me.optWANInstallation.Size = New System.Drawing.Size(261, 22)
        Me.optWANInstallation.TabIndex = 1
        Me.optWANInstallation.TabStop = True
        Me.optWANInstallation.Text = "TaxPro EnterPrize WAN Installation"
        Me.optWANInstallation.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblDBPath)
        Me.GroupBox1.Controls.Add(Me.txtConnectionString)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtuserId)
        Me.GroupBox1.Controls.Add(Me.txtServername)
        Me.GroupBox1.Controls.Add(Me.cboAuthenticationMode)
        Me.GroupBox1.Controls.Add(Me.cboServerType)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblPassword)
        Me.GroupBox1.Controls.Add(Me.lblUserID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(601, 265)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Application Setting"
        '
        'lblDBPath
        '
        Me.lblDBPath.AutoSize = True
        Me.lblDBPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBPath.ForeColor = System.Drawing.Color.Maroon
        Me.lblDBPath.Location = New System.Drawing.Point(41, 231)
        Me.lblDBPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDBPath.Name = "lblDBPath"
        Me.lblDBPath.Size = New System.Drawing.Size(355, 17)
        Me.lblDBPath.TabIndex = 12
        Me.lblDBPath.Text = "Data Folder : C:\TaxPro\TaxPro EnterPrize\Date"
        '
        'txtConnectionString
        '
        Me.txtConnectionString.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.txtConnectionString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConnectionString.ForeColor = System.Drawing.Color.Black
        Me.txtConnectionString.Location = New System.Drawing.Point(43, 198)
        Me.txtConnectionString.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(522, 23)
        Me.txtConnectionString.TabIndex = 11
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtPassword.Location = New System.Drawing.Point(348, 155)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(217, 23)
        Me.txtPassword.TabIndex = 9
        '
        'txtuserId
        '
        Me.txtuserId.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.txtuserId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtuserId.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtuserId.Location = New System.Drawing.Point(348, 126)
        Me.txtuserId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtuserId.Name = "txtuserId"
        Me.txtuserId.Size = New System.Drawing.Size(217, 23)
        Me.txtuserId.TabIndex = 7
        '
        'txtServername
        '
        Me.txtServername.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.txtServername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServername.ForeColor = System.Drawing.Color.BlueViolet
        Me.txtServername.Location = New System.Drawing.Point(255, 60)
        Me.txtServername.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServername.Name = "txtServername"
        Me.txtServername.Size = New System.Drawing.Size(311, 23)
        Me.txtServername.TabIndex = 3
        '
        'cboAuthenticationMode
        '
        Me.cboAuthenticationMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboAuthenticationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthenticationMode.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboAuthenticationMode.FormattingEnabled = True
        Me.cboAuthenticationMode.Items.AddRange(New Object() {"Windows Authentication", "SQl server Authentication"})
        Me.cboAuthenticationMode.Location = New System.Drawing.Point(255, 95)
        Me.cboAuthenticationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAuthenticationMode.Name = "cboAuthenticationMode"
        Me.cboAuthenticationMode.Size = New System.Drawing.Size(311, 25)
        Me.cboAuthenticationMode.TabIndex = 5
        '
        'cboServerType
        '
        Me.cboServerType.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cboServerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServerType.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboServerType.FormattingEnabled = True
        Me.cboServerType.Items.AddRange(New Object() {"SQl Server 2000", "SQL Server 2005", "SQL Server 2008", "SQL Server 2012", "SQL Server 2014"})
        Me.cboServerType.Location = New System.Drawing.Point(255, 28)
        Me.cboServerType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboServerType.Name = "cboServerType"
        Me.cboServerType.Size = New System.Drawing.Size(311, 25)
        Me.cboServerType.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 176)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 18)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Connection String"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(251, 160)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(75, 18)
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "Password"
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Location = New System.Drawing.Point(251, 124)
        Me.lblUserID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(62, 18)
        Me.lblUserID.TabIndex = 6
        Me.lblUserID.Text = "User ID."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Authentication Mode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 60)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SQL Server Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(39, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Server Type"
        '
        'btnOk
        '
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnOk.Location = New System.Drawing.Point(192, 452)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(100, 28)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(300, 452)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtSiteKeyServerPCName)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 320)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(601, 80)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "For Registration "
        '
        'txtSiteKeyServerPCName
        '
        Me.txtSiteKeyServerPCName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSiteKeyServerPCName.Location = New System.Drawing.Point(255, 33)
        Me.txtSiteKeyServerPCName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSiteKeyServerPCName.Name = "txtSiteKeyServerPCName"
        Me.txtSiteKeyServerPCName.Size = New System.Drawing.Size(310, 23)
        Me.txtSiteKeyServerPCName.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(39, 34)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(166, 18)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Site Key Machine Name"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(16, 434)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(126, 18)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "Connection String"
        '
        'chkApplyColorTheme
        '
        Me.chkApplyColorTheme.AutoSize = True
        Me.chkApplyColorTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyColorTheme.Location = New System.Drawing.Point(72, 407)
        Me.chkApplyColorTheme.Name = "chkApplyColorTheme"
        Me.chkApplyColorTheme.Size = New System.Drawing.Size(173, 22)
        Me.chkApplyColorTheme.TabIndex = 12
        Me.chkApplyColorTheme.Text = "Apply Color Theme"
        Me.chkApplyColorTheme.UseVisualStyleBackColor = True
        '
        'chkIsDatabaseCloudHosted
        '
        Me.chkIsDatabaseCloudHosted.AutoSize = True
        Me.chkIsDatabaseCloudHosted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDatabaseCloudHosted.Location = New System.Drawing.Point(319, 407)
        Me.chkIsDatabaseCloudHosted.Name = "chkIsDatabaseCloudHosted"
        Me.chkIsDatabaseCloudHosted.Size = New System.Drawing.Size(209, 22)
        Me.chkIsDatabaseCloudHosted.TabIndex = 13
        Me.chkIsDatabaseCloudHosted.Text = "Database Cloud Hosted"
        Me.chkIsDatabaseCloudHosted.UseVisualStyleBackColor = True
        '
        'frmApplicationSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 512)
        Me.Controls.Add(Me.chkIsDatabaseCloudHosted)
        Me.Controls.Add(Me.chkApplyColorTheme)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.optWANInstallation)
        Me.Controls.Add(Me.optLANInstallation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmApplicationSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro Enterprize Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optLANInstallation As System.Windows.Forms.RadioButton
    Friend WithEvents optWANInstallation As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtServername As System.Windows.Forms.TextBox
    Friend WithEvents cboAuthenticationMode As System.Windows.Forms.ComboBox
    Friend WithEvents cboServerType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtuserId As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSiteKeyServerPCName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblDBPath As System.Windows.Forms.Label
    Friend WithEvents chkApplyColorTheme As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDatabaseCloudHosted As System.Windows.Forms.CheckBox
End Class
