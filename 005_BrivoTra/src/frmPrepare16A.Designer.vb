<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrepare16A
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrepare16A))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkQ4 = New System.Windows.Forms.CheckBox()
        Me.chkQ3 = New System.Windows.Forms.CheckBox()
        Me.chkQ2 = New System.Windows.Forms.CheckBox()
        Me.chkQ1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optMonthly = New System.Windows.Forms.RadioButton()
        Me.optQuarterly = New System.Windows.Forms.RadioButton()
        Me.optAnnually = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkQ4)
        Me.GroupBox1.Controls.Add(Me.chkQ3)
        Me.GroupBox1.Controls.Add(Me.chkQ2)
        Me.GroupBox1.Controls.Add(Me.chkQ1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(79, 66)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(176, 182)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data Found For"
        '
        'chkQ4
        '
        Me.chkQ4.AutoSize = True
        Me.chkQ4.Location = New System.Drawing.Point(25, 123)
        Me.chkQ4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkQ4.Name = "chkQ4"
        Me.chkQ4.Size = New System.Drawing.Size(92, 20)
        Me.chkQ4.TabIndex = 3
        Me.chkQ4.Text = "Quarter4"
        Me.chkQ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkQ4.UseVisualStyleBackColor = True
        '
        'chkQ3
        '
        Me.chkQ3.AutoSize = True
        Me.chkQ3.Location = New System.Drawing.Point(25, 94)
        Me.chkQ3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkQ3.Name = "chkQ3"
        Me.chkQ3.Size = New System.Drawing.Size(92, 20)
        Me.chkQ3.TabIndex = 2
        Me.chkQ3.Text = "Quarter3"
        Me.chkQ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkQ3.UseVisualStyleBackColor = True
        '
        'chkQ2
        '
        Me.chkQ2.AutoSize = True
        Me.chkQ2.Location = New System.Drawing.Point(25, 64)
        Me.chkQ2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkQ2.Name = "chkQ2"
        Me.chkQ2.Size = New System.Drawing.Size(92, 20)
        Me.chkQ2.TabIndex = 1
        Me.chkQ2.Text = "Quarter2"
        Me.chkQ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkQ2.UseVisualStyleBackColor = True
        '
        'chkQ1
        '
        Me.chkQ1.AutoSize = True
        Me.chkQ1.Location = New System.Drawing.Point(25, 34)
        Me.chkQ1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkQ1.Name = "chkQ1"
        Me.chkQ1.Size = New System.Drawing.Size(92, 20)
        Me.chkQ1.TabIndex = 0
        Me.chkQ1.Text = "Quarter1"
        Me.chkQ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkQ1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optMonthly)
        Me.GroupBox2.Controls.Add(Me.optQuarterly)
        Me.GroupBox2.Controls.Add(Me.optAnnually)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(263, 66)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(176, 182)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Prepare Certificate"
        '
        'optMonthly
        '
        Me.optMonthly.AutoSize = True
        Me.optMonthly.Location = New System.Drawing.Point(39, 122)
        Me.optMonthly.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.Size = New System.Drawing.Size(85, 20)
        Me.optMonthly.TabIndex = 2
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "&Monthly"
        Me.optMonthly.UseVisualStyleBackColor = True
        '
        'optQuarterly
        '
        Me.optQuarterly.AutoSize = True
        Me.optQuarterly.Location = New System.Drawing.Point(39, 75)
        Me.optQuarterly.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optQuarterly.Name = "optQuarterly"
        Me.optQuarterly.Size = New System.Drawing.Size(94, 20)
        Me.optQuarterly.TabIndex = 1
        Me.optQuarterly.TabStop = True
        Me.optQuarterly.Text = "&Quarterly"
        Me.optQuarterly.UseVisualStyleBackColor = True
        '
        'optAnnually
        '
        Me.optAnnually.AutoSize = True
        Me.optAnnually.Location = New System.Drawing.Point(39, 34)
        Me.optAnnually.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optAnnually.Name = "optAnnually"
        Me.optAnnually.Size = New System.Drawing.Size(84, 20)
        Me.optAnnually.TabIndex = 0
        Me.optAnnually.TabStop = True
        Me.optAnnually.Text = "&Annualy"
        Me.optAnnually.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackgroundImage = CType(resources.GetObject("cmdCancel.BackgroundImage"), System.Drawing.Image)
        Me.cmdCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.Blue
        Me.cmdCancel.Location = New System.Drawing.Point(245, 267)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOk.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.Blue
        Me.cmdOk.Location = New System.Drawing.Point(137, 267)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 28)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'frmPrepare16A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(576, 336)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrepare16A"
        Me.Text = "frmPrepare16A"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkQ4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkQ3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkQ2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkQ1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents optQuarterly As System.Windows.Forms.RadioButton
    Friend WithEvents optAnnually As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
