<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemoExtension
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDemoExtension))
        Me.btnExtend = New System.Windows.Forms.Button()
        Me.txtDemoFile = New System.Windows.Forms.TextBox()
        Me.lblHeder = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnExtend
        '
        Me.btnExtend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExtend.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExtend.Location = New System.Drawing.Point(305, 212)
        Me.btnExtend.Name = "btnExtend"
        Me.btnExtend.Size = New System.Drawing.Size(81, 23)
        Me.btnExtend.TabIndex = 0
        Me.btnExtend.Text = "Extend Demo"
        Me.ToolTip1.SetToolTip(Me.btnExtend, "Click here to extend the Demo")
        Me.btnExtend.UseVisualStyleBackColor = True
        '
        'txtDemoFile
        '
        Me.txtDemoFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDemoFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemoFile.Location = New System.Drawing.Point(149, 15)
        Me.txtDemoFile.Multiline = True
        Me.txtDemoFile.Name = "txtDemoFile"
        Me.txtDemoFile.Size = New System.Drawing.Size(251, 24)
        Me.txtDemoFile.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtDemoFile, "Demo Extension File")
        '
        'lblHeder
        '
        Me.lblHeder.AutoSize = True
        Me.lblHeder.BackColor = System.Drawing.Color.Transparent
        Me.lblHeder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeder.Location = New System.Drawing.Point(2, 18)
        Me.lblHeder.Name = "lblHeder"
        Me.lblHeder.Size = New System.Drawing.Size(143, 15)
        Me.lblHeder.TabIndex = 3
        Me.lblHeder.Text = "Get Demo Extension File"
        '
        'btnExit
        '
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExit.Location = New System.Drawing.Point(392, 212)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(81, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to Exit")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnBrowse.Location = New System.Drawing.Point(406, 16)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(67, 23)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Click here to browse Demo Extension File")
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(2, 207)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(471, 2)
        Me.Label2.TabIndex = 6
        '
        'frmDemoExtension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 273)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblHeder)
        Me.Controls.Add(Me.txtDemoFile)
        Me.Controls.Add(Me.btnExtend)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDemoExtension"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extend Demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExtend As System.Windows.Forms.Button
    Friend WithEvents txtDemoFile As System.Windows.Forms.TextBox
    Friend WithEvents lblHeder As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
