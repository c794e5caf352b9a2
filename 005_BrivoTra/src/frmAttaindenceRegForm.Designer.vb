<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttaindenceRegForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttaindenceRegForm))
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.PicUp = New System.Windows.Forms.PictureBox()
        Me.btnbackGround = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PicRight = New System.Windows.Forms.PictureBox()
        Me.picLeft = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picDeductee = New System.Windows.Forms.PictureBox()
        Me.picOtherClient = New System.Windows.Forms.PictureBox()
        Me.picOrganisation = New System.Windows.Forms.PictureBox()
        Me.picEmployee = New System.Windows.Forms.PictureBox()
        Me.picPurchaser = New System.Windows.Forms.PictureBox()
        Me.picMoveUp = New System.Windows.Forms.PictureBox()
        Me.picMoveDown = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkUseDefaultTheme = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkUseSelectedTheme = New System.Windows.Forms.CheckBox()
        Me.chkDoNotUseTheme = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnSetButtonMouseHoverBackground = New System.Windows.Forms.Button()
        Me.btnSetButtonDefaultBackground = New System.Windows.Forms.Button()
        Me.btnSetFormBackground = New System.Windows.Forms.Button()
        Me.btnSetTopPanelBackground = New System.Windows.Forms.Button()
        Me.cboThemeList = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOtherClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPurchaser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMoveUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMoveDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button5.Location = New System.Drawing.Point(168, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 22)
        Me.Button5.TabIndex = 75
        Me.Button5.Text = "&Ok"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button6.Location = New System.Drawing.Point(168, 68)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 22)
        Me.Button6.TabIndex = 76
        Me.Button6.Text = "&Ok"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'picDown
        '
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(9, 133)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(17, 17)
        Me.picDown.TabIndex = 77
        Me.picDown.TabStop = False
        '
        'PicUp
        '
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(32, 133)
        Me.PicUp.Name = "PicUp"
        Me.PicUp.Size = New System.Drawing.Size(17, 17)
        Me.PicUp.TabIndex = 78
        Me.PicUp.TabStop = False
        '
        'btnbackGround
        '
        Me.btnbackGround.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnbackGround.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnbackGround.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbackGround.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnbackGround.Location = New System.Drawing.Point(168, 12)
        Me.btnbackGround.Name = "btnbackGround"
        Me.btnbackGround.Size = New System.Drawing.Size(96, 22)
        Me.btnbackGround.TabIndex = 79
        Me.btnbackGround.Text = "BackGround"
        Me.btnbackGround.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(69, 110)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox1.TabIndex = 80
        Me.PictureBox1.TabStop = False
        '
        'PicRight
        '
        Me.PicRight.Image = CType(resources.GetObject("PicRight.Image"), System.Drawing.Image)
        Me.PicRight.Location = New System.Drawing.Point(32, 110)
        Me.PicRight.Name = "PicRight"
        Me.PicRight.Size = New System.Drawing.Size(17, 17)
        Me.PicRight.TabIndex = 82
        Me.PicRight.TabStop = False
        '
        'picLeft
        '
        Me.picLeft.Image = CType(resources.GetObject("picLeft.Image"), System.Drawing.Image)
        Me.picLeft.Location = New System.Drawing.Point(9, 110)
        Me.picLeft.Name = "picLeft"
        Me.picLeft.Size = New System.Drawing.Size(17, 17)
        Me.picLeft.TabIndex = 81
        Me.picLeft.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Top Panel Background"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Form Back Ground"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 13)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Buuton Default Back Ground"
        '
        'picDeductee
        '
        Me.picDeductee.BackgroundImage = CType(resources.GetObject("picDeductee.BackgroundImage"), System.Drawing.Image)
        Me.picDeductee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeductee.Location = New System.Drawing.Point(270, 100)
        Me.picDeductee.Name = "picDeductee"
        Me.picDeductee.Size = New System.Drawing.Size(22, 25)
        Me.picDeductee.TabIndex = 250
        Me.picDeductee.TabStop = False
        '
        'picOtherClient
        '
        Me.picOtherClient.BackgroundImage = CType(resources.GetObject("picOtherClient.BackgroundImage"), System.Drawing.Image)
        Me.picOtherClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picOtherClient.Location = New System.Drawing.Point(270, 188)
        Me.picOtherClient.Name = "picOtherClient"
        Me.picOtherClient.Size = New System.Drawing.Size(22, 25)
        Me.picOtherClient.TabIndex = 249
        Me.picOtherClient.TabStop = False
        '
        'picOrganisation
        '
        Me.picOrganisation.BackgroundImage = CType(resources.GetObject("picOrganisation.BackgroundImage"), System.Drawing.Image)
        Me.picOrganisation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picOrganisation.Location = New System.Drawing.Point(270, 12)
        Me.picOrganisation.Name = "picOrganisation"
        Me.picOrganisation.Size = New System.Drawing.Size(22, 25)
        Me.picOrganisation.TabIndex = 247
        Me.picOrganisation.TabStop = False
        '
        'picEmployee
        '
        Me.picEmployee.BackgroundImage = CType(resources.GetObject("picEmployee.BackgroundImage"), System.Drawing.Image)
        Me.picEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployee.Location = New System.Drawing.Point(270, 56)
        Me.picEmployee.Name = "picEmployee"
        Me.picEmployee.Size = New System.Drawing.Size(22, 25)
        Me.picEmployee.TabIndex = 246
        Me.picEmployee.TabStop = False
        '
        'picPurchaser
        '
        Me.picPurchaser.BackgroundImage = CType(resources.GetObject("picPurchaser.BackgroundImage"), System.Drawing.Image)
        Me.picPurchaser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPurchaser.Location = New System.Drawing.Point(270, 144)
        Me.picPurchaser.Name = "picPurchaser"
        Me.picPurchaser.Size = New System.Drawing.Size(22, 25)
        Me.picPurchaser.TabIndex = 248
        Me.picPurchaser.TabStop = False
        '
        'picMoveUp
        '
        Me.picMoveUp.Image = CType(resources.GetObject("picMoveUp.Image"), System.Drawing.Image)
        Me.picMoveUp.Location = New System.Drawing.Point(477, 214)
        Me.picMoveUp.Name = "picMoveUp"
        Me.picMoveUp.Size = New System.Drawing.Size(17, 17)
        Me.picMoveUp.TabIndex = 252
        Me.picMoveUp.TabStop = False
        '
        'picMoveDown
        '
        Me.picMoveDown.Image = CType(resources.GetObject("picMoveDown.Image"), System.Drawing.Image)
        Me.picMoveDown.Location = New System.Drawing.Point(454, 214)
        Me.picMoveDown.Name = "picMoveDown"
        Me.picMoveDown.Size = New System.Drawing.Size(17, 17)
        Me.picMoveDown.TabIndex = 251
        Me.picMoveDown.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(359, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 22)
        Me.Button1.TabIndex = 253
        Me.Button1.Text = "&Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button2.Location = New System.Drawing.Point(359, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 22)
        Me.Button2.TabIndex = 254
        Me.Button2.Text = "&Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkUseDefaultTheme)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Button13)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.chkUseSelectedTheme)
        Me.Panel1.Controls.Add(Me.chkDoNotUseTheme)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.btnSetButtonMouseHoverBackground)
        Me.Panel1.Controls.Add(Me.btnSetButtonDefaultBackground)
        Me.Panel1.Controls.Add(Me.btnSetFormBackground)
        Me.Panel1.Controls.Add(Me.btnSetTopPanelBackground)
        Me.Panel1.Controls.Add(Me.cboThemeList)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(611, 487)
        Me.Panel1.TabIndex = 255
        '
        'chkUseDefaultTheme
        '
        Me.chkUseDefaultTheme.AutoSize = True
        Me.chkUseDefaultTheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseDefaultTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseDefaultTheme.Location = New System.Drawing.Point(33, 323)
        Me.chkUseDefaultTheme.Name = "chkUseDefaultTheme"
        Me.chkUseDefaultTheme.Size = New System.Drawing.Size(132, 19)
        Me.chkUseDefaultTheme.TabIndex = 115
        Me.chkUseDefaultTheme.Text = "Use Default Theme."
        Me.chkUseDefaultTheme.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(381, 251)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(223, 25)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "View of selected theme"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(381, 251)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 203)
        Me.Label14.TabIndex = 113
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(9, 457)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(339, 15)
        Me.Label13.TabIndex = 112
        Me.Label13.Text = "Note : Close the Application for applying any effects."
        '
        'Button13
        '
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button13.Location = New System.Drawing.Point(322, 414)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(53, 24)
        Me.Button13.TabIndex = 111
        Me.Button13.Text = "Apply"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(395, 301)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(190, 137)
        Me.Panel2.TabIndex = 109
        '
        'Button8
        '
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button8.Location = New System.Drawing.Point(127, 98)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(53, 24)
        Me.Button8.TabIndex = 104
        Me.Button8.Text = "Button"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(190, 33)
        Me.Panel3.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 243)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 108
        Me.Label12.Text = "Apply Theme"
        '
        'chkUseSelectedTheme
        '
        Me.chkUseSelectedTheme.AutoSize = True
        Me.chkUseSelectedTheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseSelectedTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSelectedTheme.Location = New System.Drawing.Point(33, 298)
        Me.chkUseSelectedTheme.Name = "chkUseSelectedTheme"
        Me.chkUseSelectedTheme.Size = New System.Drawing.Size(177, 19)
        Me.chkUseSelectedTheme.TabIndex = 104
        Me.chkUseSelectedTheme.Text = "Use above Selected Theme."
        Me.chkUseSelectedTheme.UseVisualStyleBackColor = True
        '
        'chkDoNotUseTheme
        '
        Me.chkDoNotUseTheme.AutoSize = True
        Me.chkDoNotUseTheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotUseTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotUseTheme.Location = New System.Drawing.Point(33, 275)
        Me.chkDoNotUseTheme.Name = "chkDoNotUseTheme"
        Me.chkDoNotUseTheme.Size = New System.Drawing.Size(218, 19)
        Me.chkDoNotUseTheme.TabIndex = 100
        Me.chkDoNotUseTheme.Text = "Do not use any Appearance Theme."
        Me.chkDoNotUseTheme.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(8, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(596, 203)
        Me.Label11.TabIndex = 107
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "Build Themes"
        '
        'Button7
        '
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button7.Location = New System.Drawing.Point(233, 207)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(53, 24)
        Me.Button7.TabIndex = 103
        Me.Button7.Text = "&New"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button4.Location = New System.Drawing.Point(351, 207)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(53, 24)
        Me.Button4.TabIndex = 102
        Me.Button4.Text = "&Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button3.Location = New System.Drawing.Point(292, 207)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(53, 24)
        Me.Button3.TabIndex = 101
        Me.Button3.Text = "&Save"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button12.Location = New System.Drawing.Point(427, 160)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(52, 22)
        Me.Button12.TabIndex = 99
        Me.Button12.Text = "Browse"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button11.Location = New System.Drawing.Point(427, 132)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(52, 22)
        Me.Button11.TabIndex = 98
        Me.Button11.Text = "Browse"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button10.Location = New System.Drawing.Point(427, 104)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(52, 22)
        Me.Button10.TabIndex = 97
        Me.Button10.Text = "Browse"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button9.Location = New System.Drawing.Point(427, 76)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(52, 22)
        Me.Button9.TabIndex = 96
        Me.Button9.Text = "Browse"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btnSetButtonMouseHoverBackground
        '
        Me.btnSetButtonMouseHoverBackground.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnSetButtonMouseHoverBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetButtonMouseHoverBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetButtonMouseHoverBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetButtonMouseHoverBackground.ForeColor = System.Drawing.Color.White
        Me.btnSetButtonMouseHoverBackground.Location = New System.Drawing.Point(233, 160)
        Me.btnSetButtonMouseHoverBackground.Name = "btnSetButtonMouseHoverBackground"
        Me.btnSetButtonMouseHoverBackground.Size = New System.Drawing.Size(167, 22)
        Me.btnSetButtonMouseHoverBackground.TabIndex = 95
        Me.btnSetButtonMouseHoverBackground.UseVisualStyleBackColor = True
        '
        'btnSetButtonDefaultBackground
        '
        Me.btnSetButtonDefaultBackground.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnSetButtonDefaultBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetButtonDefaultBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetButtonDefaultBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetButtonDefaultBackground.ForeColor = System.Drawing.Color.White
        Me.btnSetButtonDefaultBackground.Location = New System.Drawing.Point(233, 132)
        Me.btnSetButtonDefaultBackground.Name = "btnSetButtonDefaultBackground"
        Me.btnSetButtonDefaultBackground.Size = New System.Drawing.Size(167, 22)
        Me.btnSetButtonDefaultBackground.TabIndex = 94
        Me.btnSetButtonDefaultBackground.UseVisualStyleBackColor = True
        '
        'btnSetFormBackground
        '
        Me.btnSetFormBackground.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnSetFormBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetFormBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetFormBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetFormBackground.ForeColor = System.Drawing.Color.White
        Me.btnSetFormBackground.Location = New System.Drawing.Point(233, 104)
        Me.btnSetFormBackground.Name = "btnSetFormBackground"
        Me.btnSetFormBackground.Size = New System.Drawing.Size(167, 22)
        Me.btnSetFormBackground.TabIndex = 93
        Me.btnSetFormBackground.UseVisualStyleBackColor = True
        '
        'btnSetTopPanelBackground
        '
        Me.btnSetTopPanelBackground.BackgroundImage = My.Resources.Resources.VioletBackGround2
        Me.btnSetTopPanelBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetTopPanelBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetTopPanelBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTopPanelBackground.ForeColor = System.Drawing.Color.White
        Me.btnSetTopPanelBackground.Location = New System.Drawing.Point(233, 76)
        Me.btnSetTopPanelBackground.Name = "btnSetTopPanelBackground"
        Me.btnSetTopPanelBackground.Size = New System.Drawing.Size(167, 22)
        Me.btnSetTopPanelBackground.TabIndex = 92
        Me.btnSetTopPanelBackground.UseVisualStyleBackColor = True
        '
        'cboThemeList
        '
        Me.cboThemeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboThemeList.FormattingEnabled = True
        Me.cboThemeList.Location = New System.Drawing.Point(233, 47)
        Me.cboThemeList.Name = "cboThemeList"
        Me.cboThemeList.Size = New System.Drawing.Size(249, 23)
        Me.cboThemeList.TabIndex = 91
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(29, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 15)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "Theme Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(191, 15)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Button's Mousehover Background"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 15)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Button's Default Background"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 15)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Form Back Ground"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 15)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Top Panel Background"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(8, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(596, 428)
        Me.Label9.TabIndex = 105
        '
        'frmAttaindenceRegForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(612, 487)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picMoveUp)
        Me.Controls.Add(Me.picMoveDown)
        Me.Controls.Add(Me.picDeductee)
        Me.Controls.Add(Me.picOtherClient)
        Me.Controls.Add(Me.picOrganisation)
        Me.Controls.Add(Me.picEmployee)
        Me.Controls.Add(Me.picPurchaser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicRight)
        Me.Controls.Add(Me.picLeft)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnbackGround)
        Me.Controls.Add(Me.PicUp)
        Me.Controls.Add(Me.picDown)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAttaindenceRegForm"
        Me.Text = "Set EnterPrize Appearance."
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOtherClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPurchaser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMoveUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMoveDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents btnbackGround As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicRight As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picDeductee As System.Windows.Forms.PictureBox
    Friend WithEvents picOtherClient As System.Windows.Forms.PictureBox
    Friend WithEvents picOrganisation As System.Windows.Forms.PictureBox
    Friend WithEvents picEmployee As System.Windows.Forms.PictureBox
    Friend WithEvents picPurchaser As System.Windows.Forms.PictureBox
    Friend WithEvents picMoveUp As System.Windows.Forms.PictureBox
    Friend WithEvents picMoveDown As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents btnSetButtonMouseHoverBackground As System.Windows.Forms.Button
    Friend WithEvents btnSetButtonDefaultBackground As System.Windows.Forms.Button
    Friend WithEvents btnSetFormBackground As System.Windows.Forms.Button
    Friend WithEvents btnSetTopPanelBackground As System.Windows.Forms.Button
    Friend WithEvents cboThemeList As System.Windows.Forms.ComboBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents chkDoNotUseTheme As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents chkUseSelectedTheme As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkUseDefaultTheme As System.Windows.Forms.CheckBox
End Class
