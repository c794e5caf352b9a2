<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrialVersion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labDays As System.Windows.Forms.Label
    Friend WithEvents probarDays As System.Windows.Forms.ProgressBar
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents lnklabWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklabSupportEmail As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.labDays = New System.Windows.Forms.Label()
        Me.probarDays = New System.Windows.Forms.ProgressBar()
        Me.lnklabWeb = New System.Windows.Forms.LinkLabel()
        Me.butOk = New System.Windows.Forms.Button()
        Me.lnklabSupportEmail = New System.Windows.Forms.LinkLabel()
        Me.ttTrialVersion = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnklabSalesEmail = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(162, 307)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'labDays
        '
        Me.labDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDays.Location = New System.Drawing.Point(191, 28)
        Me.labDays.Name = "labDays"
        Me.labDays.Size = New System.Drawing.Size(348, 22)
        Me.labDays.TabIndex = 3
        Me.labDays.Text = "nn Days remaining"
        Me.labDays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'probarDays
        '
        Me.probarDays.Location = New System.Drawing.Point(191, 65)
        Me.probarDays.Maximum = 60
        Me.probarDays.Name = "probarDays"
        Me.probarDays.Size = New System.Drawing.Size(348, 22)
        Me.probarDays.Step = 1
        Me.probarDays.TabIndex = 2
        '
        'lnklabWeb
        '
        Me.lnklabWeb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklabWeb.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.lnklabWeb.Location = New System.Drawing.Point(191, 129)
        Me.lnklabWeb.Name = "lnklabWeb"
        Me.lnklabWeb.Size = New System.Drawing.Size(348, 22)
        Me.lnklabWeb.TabIndex = 1
        Me.lnklabWeb.Text = "Northwind Tax Systems Website"
        Me.lnklabWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butOk
        '
        Me.butOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butOk.Location = New System.Drawing.Point(305, 258)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(120, 35)
        Me.butOk.TabIndex = 0
        Me.butOk.Text = "&Ok"
        '
        'lnklabSupportEmail
        '
        Me.lnklabSupportEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklabSupportEmail.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.lnklabSupportEmail.Location = New System.Drawing.Point(191, 166)
        Me.lnklabSupportEmail.Name = "lnklabSupportEmail"
        Me.lnklabSupportEmail.Size = New System.Drawing.Size(348, 22)
        Me.lnklabSupportEmail.TabIndex = 4
        Me.lnklabSupportEmail.Text = "e-mail to GalreRen Support"
        Me.lnklabSupportEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnklabSalesEmail
        '
        Me.lnklabSalesEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklabSalesEmail.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.lnklabSalesEmail.Location = New System.Drawing.Point(191, 212)
        Me.lnklabSalesEmail.Name = "lnklabSalesEmail"
        Me.lnklabSalesEmail.Size = New System.Drawing.Size(348, 22)
        Me.lnklabSalesEmail.TabIndex = 5
        Me.lnklabSalesEmail.Text = "e-mail to GalreRen Sales"
        Me.lnklabSalesEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTrialVersion
        '
        Me.AcceptButton = Me.butOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(650, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnklabSalesEmail)
        Me.Controls.Add(Me.lnklabSupportEmail)
        Me.Controls.Add(Me.butOk)
        Me.Controls.Add(Me.lnklabWeb)
        Me.Controls.Add(Me.probarDays)
        Me.Controls.Add(Me.labDays)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmTrialVersion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GalreRen Admin - Evaluation"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ttTrialVersion As System.Windows.Forms.ToolTip
    Friend WithEvents lnklabSalesEmail As System.Windows.Forms.LinkLabel
End Class
