<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEPFPMGKY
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEPFPMGKY))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkFAQPMGKY = New System.Windows.Forms.LinkLabel()
        Me.lnkPressRelease = New System.Windows.Forms.LinkLabel()
        Me.lnkSchemePMGKY = New System.Windows.Forms.LinkLabel()
        Me.lnkHowToAvailBenefitPMGKY = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkFAQPMGKY)
        Me.GroupBox1.Controls.Add(Me.lnkPressRelease)
        Me.GroupBox1.Controls.Add(Me.lnkSchemePMGKY)
        Me.GroupBox1.Controls.Add(Me.lnkHowToAvailBenefitPMGKY)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(16, 10)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1100, 242)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "COVID-19 EPF Changes"
        '
        'lnkFAQPMGKY
        '
        Me.lnkFAQPMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkFAQPMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFAQPMGKY.Location = New System.Drawing.Point(7, 178)
        Me.lnkFAQPMGKY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkFAQPMGKY.Name = "lnkFAQPMGKY"
        Me.lnkFAQPMGKY.Size = New System.Drawing.Size(1121, 52)
        Me.lnkFAQPMGKY.TabIndex = 598
        Me.lnkFAQPMGKY.TabStop = True
        Me.lnkFAQPMGKY.Text = "FAQ ON CENTRAL GOVT. RELIEF FOR EMPLOYEES’ AND EMPLOYERS’ CONTRIBUTION FOR THREE " & _
    "MONTHS TO LOW WAGE EARNING EPF MEMBERS EMPLOYED IN ESTABLISHMENTS WITH EMPLOYMEN" & _
    "T STRENGTH UPTO 100"
        '
        'lnkPressRelease
        '
        Me.lnkPressRelease.BackColor = System.Drawing.Color.Transparent
        Me.lnkPressRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPressRelease.Location = New System.Drawing.Point(8, 121)
        Me.lnkPressRelease.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPressRelease.Name = "lnkPressRelease"
        Me.lnkPressRelease.Size = New System.Drawing.Size(1121, 52)
        Me.lnkPressRelease.TabIndex = 597
        Me.lnkPressRelease.TabStop = True
        Me.lnkPressRelease.Text = "Press Release The Central Govt. has launched the Pradhan Mantri Garib Kalyan Yoja" & _
    "na (PMGKY) on 26.03.2020 to help poor fight the battle against Corona Virus"
        '
        'lnkSchemePMGKY
        '
        Me.lnkSchemePMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkSchemePMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSchemePMGKY.Location = New System.Drawing.Point(8, 63)
        Me.lnkSchemePMGKY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSchemePMGKY.Name = "lnkSchemePMGKY"
        Me.lnkSchemePMGKY.Size = New System.Drawing.Size(1043, 47)
        Me.lnkSchemePMGKY.TabIndex = 596
        Me.lnkSchemePMGKY.TabStop = True
        Me.lnkSchemePMGKY.Text = "A Scheme to implement the PMGKY package for credit of employee’s & employer’s sha" & _
    "re of EPF & EPS contributions (24% of wages) for three months by Govt. of India"
        '
        'lnkHowToAvailBenefitPMGKY
        '
        Me.lnkHowToAvailBenefitPMGKY.AutoSize = True
        Me.lnkHowToAvailBenefitPMGKY.BackColor = System.Drawing.Color.Transparent
        Me.lnkHowToAvailBenefitPMGKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHowToAvailBenefitPMGKY.Location = New System.Drawing.Point(8, 28)
        Me.lnkHowToAvailBenefitPMGKY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkHowToAvailBenefitPMGKY.Name = "lnkHowToAvailBenefitPMGKY"
        Me.lnkHowToAvailBenefitPMGKY.Size = New System.Drawing.Size(295, 18)
        Me.lnkHowToAvailBenefitPMGKY.TabIndex = 595
        Me.lnkHowToAvailBenefitPMGKY.TabStop = True
        Me.lnkHowToAvailBenefitPMGKY.Text = "HOW TO AVAIL BENEFIT UNDER PMGKY"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(16, 260)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1100, 254)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Salary Processing Notes"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 213)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1071, 22)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "3. In EPF ECR file Employee EPF Share must be present even if not deducted from s" & _
    "alary to avail PMGKY benefit."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 187)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(673, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "d. Software will consider UAN is Aadhaar Seeded if Aadhaar is present in Employee " & _
    "Master."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 159)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(747, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "c. Employee UAN is Aadhaar Seeded because Govt. will not give benefit if UAN is no" & _
    "t Aadhar seeded."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 130)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(571, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "b. Employee EPF Wages for March,April and May 2020 is less than Rs. 15000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 103)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(403, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "a. EPF is applicable for Employee and UAN is present."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 59)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1071, 37)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "2. If you have checked the option for PMGKY in point 1 then Software will not Ded" & _
    "uct Employee EPF Share from Salary of March, Apri and May 2020 if below satisfy " & _
    "in EnterPrize Software"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(640, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. You need to check Are You Eligible for PMGKY Benefit? given in Organization In" & _
    "dex."
        '
        'frmEPFPMGKY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 548)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmEPFPMGKY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EPF COVID-19 Changes:"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkFAQPMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPressRelease As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSchemePMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkHowToAvailBenefitPMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
