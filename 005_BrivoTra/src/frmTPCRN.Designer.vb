<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPCRN
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
Public WithEvents cmdCancel As System.Windows.Forms.Button
Public WithEvents cmdReactivate As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents cboLocation As System.Windows.Forms.ComboBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents fraSKU As System.Windows.Forms.GroupBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
Public WithEvents txtTPCRN As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraReactivation As System.Windows.Forms.GroupBox
	Public WithEvents chkAddNewProduct As System.Windows.Forms.CheckBox
    Friend WithEvents lblRegisterSKU As System.Windows.Forms.LinkLabel
	Public WithEvents lblLocation As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPCRN))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdReactivate = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.fraSKU = New System.Windows.Forms.GroupBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fraReactivation = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtTPCRN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.chkAddNewProduct = New System.Windows.Forms.CheckBox()
        Me.lblRegisterSKU = New System.Windows.Forms.LinkLabel()
        Me.fraSKU.SuspendLayout()
        Me.fraReactivation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(186, 165)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(112, 31)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdReactivate
        '
        Me.cmdReactivate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReactivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReactivate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReactivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReactivate.Location = New System.Drawing.Point(61, 165)
        Me.cmdReactivate.Name = "cmdReactivate"
        Me.cmdReactivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReactivate.Size = New System.Drawing.Size(112, 31)
        Me.cmdReactivate.TabIndex = 16
        Me.cmdReactivate.Text = "Activate"
        Me.cmdReactivate.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(143, 361)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(91, 32)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Tag = "Click this button to Activate your product or to add new product by using SKU No." &
    ""
        Me.cmdOK.Text = "Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.CausesValidation = False
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(259, 348)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(79, 34)
        Me.Command2.TabIndex = 14
        Me.Command2.Text = "Cancel"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.SystemColors.Window
        Me.cboLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLocation.Location = New System.Drawing.Point(154, 95)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLocation.Size = New System.Drawing.Size(140, 24)
        Me.cboLocation.TabIndex = 9
        Me.cboLocation.Visible = False
        '
        'fraSKU
        '
        Me.fraSKU.BackColor = System.Drawing.SystemColors.Control
        Me.fraSKU.Controls.Add(Me.Text2)
        Me.fraSKU.Controls.Add(Me.Text1)
        Me.fraSKU.Controls.Add(Me.Label5)
        Me.fraSKU.Controls.Add(Me.Label4)
        Me.fraSKU.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSKU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraSKU.Location = New System.Drawing.Point(-13, 394)
        Me.fraSKU.Name = "fraSKU"
        Me.fraSKU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSKU.Size = New System.Drawing.Size(443, 72)
        Me.fraSKU.TabIndex = 7
        Me.fraSKU.TabStop = False
        Me.fraSKU.Text = "Add New Product using Stock Keeping Unit (SKU) Number"
        Me.fraSKU.Visible = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(154, 89)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(140, 23)
        Me.Text2.TabIndex = 13
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(154, 59)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(140, 23)
        Me.Text1.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(46, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(68, 19)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Password"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(46, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "TPCRN"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraReactivation
        '
        Me.fraReactivation.BackColor = System.Drawing.SystemColors.Control
        Me.fraReactivation.Controls.Add(Me.txtPassword)
        Me.fraReactivation.Controls.Add(Me.txtTPCRN)
        Me.fraReactivation.Controls.Add(Me.Label2)
        Me.fraReactivation.Controls.Add(Me.cboLocation)
        Me.fraReactivation.Controls.Add(Me.Label1)
        Me.fraReactivation.Controls.Add(Me.lblLocation)
        Me.fraReactivation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraReactivation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraReactivation.Location = New System.Drawing.Point(6, 23)
        Me.fraReactivation.Name = "fraReactivation"
        Me.fraReactivation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReactivation.Size = New System.Drawing.Size(364, 135)
        Me.fraReactivation.TabIndex = 2
        Me.fraReactivation.TabStop = False
        Me.fraReactivation.Text = "Activate Product / Reactivate Surrendered Product"
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.Location = New System.Drawing.Point(154, 63)
        Me.txtPassword.MaxLength = 16
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(140, 23)
        Me.txtPassword.TabIndex = 4
        '
        'txtTPCRN
        '
        Me.txtTPCRN.AcceptsReturn = True
        Me.txtTPCRN.BackColor = System.Drawing.SystemColors.Window
        Me.txtTPCRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPCRN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTPCRN.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPCRN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTPCRN.Location = New System.Drawing.Point(154, 30)
        Me.txtTPCRN.MaxLength = 10
        Me.txtTPCRN.Name = "txtTPCRN"
        Me.txtTPCRN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTPCRN.Size = New System.Drawing.Size(140, 23)
        Me.txtTPCRN.TabIndex = 3
        Me.txtTPCRN.Tag = "TaxPro Customer Relationship Number"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(25, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 19)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "&Password"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = "TaxPro Customer Relationship Number"
        Me.Label1.Text = "&TPCRN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLocation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(25, 98)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocation.Size = New System.Drawing.Size(97, 19)
        Me.lblLocation.TabIndex = 10
        Me.lblLocation.Text = "&Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLocation.Visible = False
        '
        'chkAddNewProduct
        '
        Me.chkAddNewProduct.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.chkAddNewProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAddNewProduct.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddNewProduct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkAddNewProduct.Location = New System.Drawing.Point(67, 501)
        Me.chkAddNewProduct.Name = "chkAddNewProduct"
        Me.chkAddNewProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAddNewProduct.Size = New System.Drawing.Size(233, 36)
        Me.chkAddNewProduct.TabIndex = 0
        Me.chkAddNewProduct.Text = "Add New Product by SKU No."
        Me.chkAddNewProduct.UseVisualStyleBackColor = False
        Me.chkAddNewProduct.Visible = False
        '
        'lblRegisterSKU
        '
        Me.lblRegisterSKU.AutoSize = True
        Me.lblRegisterSKU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterSKU.Location = New System.Drawing.Point(113, 0)
        Me.lblRegisterSKU.Name = "lblRegisterSKU"
        Me.lblRegisterSKU.Size = New System.Drawing.Size(155, 19)
        Me.lblRegisterSKU.TabIndex = 18
        Me.lblRegisterSKU.TabStop = True
        Me.lblRegisterSKU.Text = "Don't have TPCRN"
        Me.lblRegisterSKU.Visible = False
        '
        'frmTPCRN
        '
        Me.AcceptButton = Me.cmdReactivate
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(405, 240)
        Me.Controls.Add(Me.lblRegisterSKU)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdReactivate)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.fraSKU)
        Me.Controls.Add(Me.fraReactivation)
        Me.Controls.Add(Me.chkAddNewProduct)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPCRN"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login by TPCRN"
        Me.fraSKU.ResumeLayout(False)
        Me.fraSKU.PerformLayout()
        Me.fraReactivation.ResumeLayout(False)
        Me.fraReactivation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
