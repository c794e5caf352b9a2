<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEPFABRY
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEPFABRY))
        Me.lnkHowToAvailBenefitABRY = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkABRYProcessFlow = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkHowToAvailBenefitABRY
        '
        Me.lnkHowToAvailBenefitABRY.BackColor = System.Drawing.Color.Transparent
        Me.lnkHowToAvailBenefitABRY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHowToAvailBenefitABRY.Location = New System.Drawing.Point(13, 8)
        Me.lnkHowToAvailBenefitABRY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkHowToAvailBenefitABRY.Name = "lnkHowToAvailBenefitABRY"
        Me.lnkHowToAvailBenefitABRY.Size = New System.Drawing.Size(1141, 24)
        Me.lnkHowToAvailBenefitABRY.TabIndex = 596
        Me.lnkHowToAvailBenefitABRY.TabStop = True
        Me.lnkHowToAvailBenefitABRY.Text = "Scheme Guideline for ABRY (Aatmanirbhar Bharat Rozgar Yojana) (Read to check whet" &
    "her your Establishment is Eligible or Not)"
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
        Me.GroupBox2.Location = New System.Drawing.Point(13, 80)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1100, 251)
        Me.GroupBox2.TabIndex = 597
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Salary Processing Notes"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 218)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1071, 22)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "3. In EPF ECR file Employee EPF Share must be present even if not deducted from s" &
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
        Me.Label6.Text = "d. Software will consider UAN is Aadhaar Seeded if Aadhaar is present in Employee " &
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
        Me.Label5.Text = "c. Employee UAN is Aadhaar Seeded because Govt. will not give benefit if UAN is no" &
    "t Aadhar seeded."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 130)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(426, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "b. Employee EPF Wages for Month is less than Rs. 15000"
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
        Me.Label2.Text = "2. If you have checked the option for AMGRY in point 1 then Software will not Ded" &
    "uct Employee EPF Share from Salary w.e.f. Oct-2020 Month Salary onwards. With be" &
    "low condition "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(952, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. You need to check ABRY Eligible given in Employee Index.(make sure employee joi" &
    "n EPF between 01-10-2020 and 30-06-2021)"
        '
        'lnkABRYProcessFlow
        '
        Me.lnkABRYProcessFlow.BackColor = System.Drawing.Color.Transparent
        Me.lnkABRYProcessFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkABRYProcessFlow.Location = New System.Drawing.Point(14, 43)
        Me.lnkABRYProcessFlow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkABRYProcessFlow.Name = "lnkABRYProcessFlow"
        Me.lnkABRYProcessFlow.Size = New System.Drawing.Size(1141, 24)
        Me.lnkABRYProcessFlow.TabIndex = 598
        Me.lnkABRYProcessFlow.TabStop = True
        Me.lnkABRYProcessFlow.Text = "ABRY (Aatmanirbhar Bharat Rozgar Yojana) Process Flow"
        '
        'frmEPFABRY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1237, 361)
        Me.Controls.Add(Me.lnkABRYProcessFlow)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lnkHowToAvailBenefitABRY)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEPFABRY"
        Me.Text = "ABRY (Aatmanirbhar Bharat Rozgar Yojana)"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHowToAvailBenefitABRY As LinkLabel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lnkABRYProcessFlow As LinkLabel
End Class
