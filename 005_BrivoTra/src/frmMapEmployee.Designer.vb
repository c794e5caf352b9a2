<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapEmployee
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
        Me.lblOrganisation = New System.Windows.Forms.Label()
        Me.lstEmployees = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboOrganisation = New System.Windows.Forms.ComboBox()
        Me.lstTargets = New System.Windows.Forms.ListBox()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.btnUnmap = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOrganisation
        '
        Me.lblOrganisation.AutoSize = True
        Me.lblOrganisation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrganisation.Location = New System.Drawing.Point(15, 12)
        Me.lblOrganisation.Name = "lblOrganisation"
        Me.lblOrganisation.Size = New System.Drawing.Size(102, 13)
        Me.lblOrganisation.TabIndex = 0
        Me.lblOrganisation.Text = "Organisation"
        '
        'lstEmployees
        '
        Me.lstEmployees.Location = New System.Drawing.Point(15, 35)
        Me.lstEmployees.Name = "lstEmployees"
        Me.lstEmployees.Size = New System.Drawing.Size(330, 330)
        Me.lstEmployees.TabIndex = 1
        Me.lstEmployees.HorizontalScrollbar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(355, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Map to the employee of"
        '
        'cboOrganisation
        '
        Me.cboOrganisation.Location = New System.Drawing.Point(355, 35)
        Me.cboOrganisation.Name = "cboOrganisation"
        Me.cboOrganisation.Size = New System.Drawing.Size(330, 21)
        Me.cboOrganisation.TabIndex = 3
        Me.cboOrganisation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lstTargets
        '
        Me.lstTargets.Location = New System.Drawing.Point(355, 65)
        Me.lstTargets.Name = "lstTargets"
        Me.lstTargets.Size = New System.Drawing.Size(330, 300)
        Me.lstTargets.TabIndex = 4
        '
        'btnMap
        '
        Me.btnMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMap.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMap.Location = New System.Drawing.Point(15, 380)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(90, 28)
        Me.btnMap.TabIndex = 5
        Me.btnMap.Text = "&Map"
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'btnUnmap
        '
        Me.btnUnmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnmap.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnUnmap.Location = New System.Drawing.Point(115, 380)
        Me.btnUnmap.Name = "btnUnmap"
        Me.btnUnmap.Size = New System.Drawing.Size(90, 28)
        Me.btnUnmap.TabIndex = 6
        Me.btnUnmap.Text = "&Unmap"
        Me.btnUnmap.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(610, 380)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 28)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmMapEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUnmap)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.lstTargets)
        Me.Controls.Add(Me.cboOrganisation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstEmployees)
        Me.Controls.Add(Me.lblOrganisation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMapEmployee"
        Me.Text = "Employee Mapping Utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrganisation As System.Windows.Forms.Label
    Friend WithEvents lstEmployees As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboOrganisation As System.Windows.Forms.ComboBox
    Friend WithEvents lstTargets As System.Windows.Forms.ListBox
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnUnmap As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
