<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommonlinks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonlinks))
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblGenerateECR = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkBulkFileGeneration = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnkFileFormatBulkEmployeeRegistration = New System.Windows.Forms.LinkLabel()
        Me.lnkFileFormatECR2 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkProcessFlow = New System.Windows.Forms.LinkLabel()
        Me.lnkFAQUAN = New System.Windows.Forms.LinkLabel()
        Me.lnkFAQECR = New System.Windows.Forms.LinkLabel()
        Me.lnkIntroduction = New System.Windows.Forms.LinkLabel()
        Me.lnkUserManual = New System.Windows.Forms.LinkLabel()
        Me.lnkUpload = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnkHowToAvailBenefitPMGKY = New System.Windows.Forms.LinkLabel()
        Me.lnkSchemePMGKY = New System.Windows.Forms.LinkLabel()
        Me.lnkPressRelease = New System.Windows.Forms.LinkLabel()
        Me.lnkFAQPMGKY = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(108, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(542, 22)
        Me.Label13.TabIndex = 582
        Me.Label13.Text = "EPF Quick Links"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGenerateECR
        '
        Me.lblGenerateECR.AutoSize = True
        Me.lblGenerateECR.BackColor = System.Drawing.Color.Transparent
        Me.lblGenerateECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenerateECR.Location = New System.Drawing.Point(6, 39)
        Me.lblGenerateECR.Name = "lblGenerateECR"
        Me.lblGenerateECR.Size = New System.Drawing.Size(333, 18)
        Me.lblGenerateECR.TabIndex = 576
        Me.lblGenerateECR.TabStop = True
        Me.lblGenerateECR.Text = "Generate UAN Based ECR (Challan Cum Return)"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lnkFAQPMGKY)
        Me.GroupBox1.Controls.Add(Me.lnkPressRelease)
        Me.GroupBox1.Controls.Add(Me.lnkSchemePMGKY)
        Me.GroupBox1.Controls.Add(Me.lnkHowToAvailBenefitPMGKY)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lnkBulkFileGeneration)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lnkFileFormatBulkEmployeeRegistration)
        Me.GroupBox1.Controls.Add(Me.lnkFileFormatECR2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lnkProcessFlow)
        Me.GroupBox1.Controls.Add(Me.lnkFAQUAN)
        Me.GroupBox1.Controls.Add(Me.lnkFAQECR)
        Me.GroupBox1.Controls.Add(Me.lnkIntroduction)
        Me.GroupBox1.Controls.Add(Me.lnkUserManual)
        Me.GroupBox1.Controls.Add(Me.lnkUpload)
        Me.GroupBox1.Controls.Add(Me.lblGenerateECR)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(874, 468)
        Me.GroupBox1.TabIndex = 583
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Employer"
        '
        'lnkBulkFileGeneration
        '
        Me.lnkBulkFileGeneration.AutoSize = True
        Me.lnkBulkFileGeneration.BackColor = System.Drawing.Color.Transparent
        Me.lnkBulkFileGeneration.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkBulkFileGeneration.Location = New System.Drawing.Point(353, 39)
        Me.lnkBulkFileGeneration.Name = "lnkBulkFileGeneration"
        Me.lnkBulkFileGeneration.Size = New System.Drawing.Size(282, 18)
        Me.lnkBulkFileGeneration.TabIndex = 589
        Me.lnkBulkFileGeneration.TabStop = True
        Me.lnkBulkFileGeneration.Text = "Generate Bulk Employee Registration File"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 16)
        Me.Label4.TabIndex = 588
        Me.Label4.Text = "Login EPF Unified Portal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 16)
        Me.Label3.TabIndex = 587
        Me.Label3.Text = "Other User Guide"
        '
        'lnkFileFormatBulkEmployeeRegistration
        '
        Me.lnkFileFormatBulkEmployeeRegistration.AutoSize = True
        Me.lnkFileFormatBulkEmployeeRegistration.BackColor = System.Drawing.Color.Transparent
        Me.lnkFileFormatBulkEmployeeRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkFileFormatBulkEmployeeRegistration.Location = New System.Drawing.Point(227, 90)
        Me.lnkFileFormatBulkEmployeeRegistration.Name = "lnkFileFormatBulkEmployeeRegistration"
        Me.lnkFileFormatBulkEmployeeRegistration.Size = New System.Drawing.Size(630, 18)
        Me.lnkFileFormatBulkEmployeeRegistration.TabIndex = 586
        Me.lnkFileFormatBulkEmployeeRegistration.TabStop = True
        Me.lnkFileFormatBulkEmployeeRegistration.Text = "File Format Bulk Employee Registration for UAN Generation and Linking Previous Em" & _
    "ployment"
        '
        'lnkFileFormatECR2
        '
        Me.lnkFileFormatECR2.AutoSize = True
        Me.lnkFileFormatECR2.BackColor = System.Drawing.Color.Transparent
        Me.lnkFileFormatECR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkFileFormatECR2.Location = New System.Drawing.Point(6, 90)
        Me.lnkFileFormatECR2.Name = "lnkFileFormatECR2"
        Me.lnkFileFormatECR2.Size = New System.Drawing.Size(143, 18)
        Me.lnkFileFormatECR2.TabIndex = 585
        Me.lnkFileFormatECR2.TabStop = True
        Me.lnkFileFormatECR2.Text = "File Format ECR 2.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 16)
        Me.Label2.TabIndex = 584
        Me.Label2.Text = "File Format"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 583
        Me.Label1.Text = "File Generation"
        '
        'lnkProcessFlow
        '
        Me.lnkProcessFlow.AutoSize = True
        Me.lnkProcessFlow.BackColor = System.Drawing.Color.Transparent
        Me.lnkProcessFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkProcessFlow.Location = New System.Drawing.Point(7, 195)
        Me.lnkProcessFlow.Name = "lnkProcessFlow"
        Me.lnkProcessFlow.Size = New System.Drawing.Size(160, 18)
        Me.lnkProcessFlow.TabIndex = 582
        Me.lnkProcessFlow.TabStop = True
        Me.lnkProcessFlow.Text = "Process Flow ECR 2.0"
        '
        'lnkFAQUAN
        '
        Me.lnkFAQUAN.AutoSize = True
        Me.lnkFAQUAN.BackColor = System.Drawing.Color.Transparent
        Me.lnkFAQUAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkFAQUAN.Location = New System.Drawing.Point(423, 195)
        Me.lnkFAQUAN.Name = "lnkFAQUAN"
        Me.lnkFAQUAN.Size = New System.Drawing.Size(105, 18)
        Me.lnkFAQUAN.TabIndex = 581
        Me.lnkFAQUAN.TabStop = True
        Me.lnkFAQUAN.Text = "FAQs UAN 2.0"
        '
        'lnkFAQECR
        '
        Me.lnkFAQECR.AutoSize = True
        Me.lnkFAQECR.BackColor = System.Drawing.Color.Transparent
        Me.lnkFAQECR.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkFAQECR.Location = New System.Drawing.Point(228, 195)
        Me.lnkFAQECR.Name = "lnkFAQECR"
        Me.lnkFAQECR.Size = New System.Drawing.Size(106, 18)
        Me.lnkFAQECR.TabIndex = 580
        Me.lnkFAQECR.TabStop = True
        Me.lnkFAQECR.Text = "FAQs ECR 2.0"
        '
        'lnkIntroduction
        '
        Me.lnkIntroduction.BackColor = System.Drawing.Color.Transparent
        Me.lnkIntroduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkIntroduction.Location = New System.Drawing.Point(7, 256)
        Me.lnkIntroduction.Name = "lnkIntroduction"
        Me.lnkIntroduction.Size = New System.Drawing.Size(488, 24)
        Me.lnkIntroduction.TabIndex = 579
        Me.lnkIntroduction.TabStop = True
        Me.lnkIntroduction.Text = "Introduction Electronic Challan Cum Return Version 2 (Process Flow)"
        '
        'lnkUserManual
        '
        Me.lnkUserManual.BackColor = System.Drawing.Color.Transparent
        Me.lnkUserManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkUserManual.Location = New System.Drawing.Point(7, 224)
        Me.lnkUserManual.Name = "lnkUserManual"
        Me.lnkUserManual.Size = New System.Drawing.Size(795, 28)
        Me.lnkUserManual.TabIndex = 578
        Me.lnkUserManual.TabStop = True
        Me.lnkUserManual.Text = "User Manual for UAN  2.0 Version (Workflow for revised process of UAN generation a" & _
    "nd linking under the revised version of UAN)"
        '
        'lnkUpload
        '
        Me.lnkUpload.AutoSize = True
        Me.lnkUpload.BackColor = System.Drawing.Color.Transparent
        Me.lnkUpload.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkUpload.Location = New System.Drawing.Point(6, 143)
        Me.lnkUpload.Name = "lnkUpload"
        Me.lnkUpload.Size = New System.Drawing.Size(256, 18)
        Me.lnkUpload.TabIndex = 577
        Me.lnkUpload.TabStop = True
        Me.lnkUpload.Text = "Login to EPF Portal (For Upload File) "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 16)
        Me.Label5.TabIndex = 590
        Me.Label5.Text = "EPF Changes To COVID-19"
        '
        'lnkHowToAvailBenefitPMGKY
        '
        Me.lnkHowToAvailBenefitPMGKY.AutoSize = True
        Me.lnkHowToAvailBenefitPMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkHowToAvailBenefitPMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkHowToAvailBenefitPMGKY.Location = New System.Drawing.Point(7, 309)
        Me.lnkHowToAvailBenefitPMGKY.Name = "lnkHowToAvailBenefitPMGKY"
        Me.lnkHowToAvailBenefitPMGKY.Size = New System.Drawing.Size(295, 18)
        Me.lnkHowToAvailBenefitPMGKY.TabIndex = 591
        Me.lnkHowToAvailBenefitPMGKY.TabStop = True
        Me.lnkHowToAvailBenefitPMGKY.Text = "HOW TO AVAIL BENEFIT UNDER PMGKY"
        '
        'lnkSchemePMGKY
        '
        Me.lnkSchemePMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkSchemePMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkSchemePMGKY.Location = New System.Drawing.Point(7, 336)
        Me.lnkSchemePMGKY.Name = "lnkSchemePMGKY"
        Me.lnkSchemePMGKY.Size = New System.Drawing.Size(782, 38)
        Me.lnkSchemePMGKY.TabIndex = 592
        Me.lnkSchemePMGKY.TabStop = True
        Me.lnkSchemePMGKY.Text = "A Scheme to implement the PMGKY package for credit of employee’s & employer’s sha" & _
    "re of EPF & EPS contributions (24% of wages) for three months by Govt. of India"
        '
        'lnkPressRelease
        '
        Me.lnkPressRelease.BackColor = System.Drawing.Color.Transparent
        Me.lnkPressRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkPressRelease.Location = New System.Drawing.Point(7, 380)
        Me.lnkPressRelease.Name = "lnkPressRelease"
        Me.lnkPressRelease.Size = New System.Drawing.Size(841, 42)
        Me.lnkPressRelease.TabIndex = 593
        Me.lnkPressRelease.TabStop = True
        Me.lnkPressRelease.Text = "Press Release The Central Govt. has launched the Pradhan Mantri Garib Kalyan Yoja" & _
    "na (PMGKY) on 26.03.2020 to help poor fight the battle against Corona Virus"
        '
        'lnkFAQPMGKY
        '
        Me.lnkFAQPMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkFAQPMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lnkFAQPMGKY.Location = New System.Drawing.Point(6, 426)
        Me.lnkFAQPMGKY.Name = "lnkFAQPMGKY"
        Me.lnkFAQPMGKY.Size = New System.Drawing.Size(841, 42)
        Me.lnkFAQPMGKY.TabIndex = 594
        Me.lnkFAQPMGKY.TabStop = True
        Me.lnkFAQPMGKY.Text = "FAQ ON CENTRAL GOVT. RELIEF FOR EMPLOYEES’ AND EMPLOYERS’ CONTRIBUTION FOR THREE " & _
    "MONTHS TO LOW WAGE EARNING EPF MEMBERS EMPLOYED IN ESTABLISHMENTS WITH EMPLOYMEN" & _
    "T STRENGTH UPTO 100"
        '
        'frmCommonlinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(898, 501)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommonlinks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Provident Fund Quick Links"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblGenerateECR As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkUpload As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUserManual As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFAQUAN As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFAQECR As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIntroduction As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkProcessFlow As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkFileFormatBulkEmployeeRegistration As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFileFormatECR2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkBulkFileGeneration As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkHowToAvailBenefitPMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkSchemePMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPressRelease As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFAQPMGKY As System.Windows.Forms.LinkLabel
End Class
