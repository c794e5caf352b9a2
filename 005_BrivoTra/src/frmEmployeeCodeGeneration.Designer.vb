<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeCodeGeneration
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
        Me.optCommon = New System.Windows.Forms.RadioButton()
        Me.optOrganisationWise = New System.Windows.Forms.RadioButton()
        Me.lblOrganisation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstCodeParts = New System.Windows.Forms.CheckedListBox()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStartingCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNoOfDigits = New System.Windows.Forms.TextBox()
        Me.chkResetFlag = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'optCommon
        '
        Me.optCommon.Location = New System.Drawing.Point(15, 12)
        Me.optCommon.Name = "optCommon"
        Me.optCommon.Size = New System.Drawing.Size(248, 17)
        Me.optCommon.TabIndex = 0
        Me.optCommon.Text = "Common for all organisations"
        '
        'optOrganisationWise
        '
        Me.optOrganisationWise.Location = New System.Drawing.Point(250, 12)
        Me.optOrganisationWise.Name = "optOrganisationWise"
        Me.optOrganisationWise.Size = New System.Drawing.Size(160, 17)
        Me.optOrganisationWise.TabIndex = 1
        Me.optOrganisationWise.Text = "Organisation wise"
        '
        'lblOrganisation
        '
        Me.lblOrganisation.AutoSize = True
        Me.lblOrganisation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrganisation.Location = New System.Drawing.Point(15, 40)
        Me.lblOrganisation.Name = "lblOrganisation"
        Me.lblOrganisation.Size = New System.Drawing.Size(102, 13)
        Me.lblOrganisation.TabIndex = 2
        Me.lblOrganisation.Text = "Organisation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Code parts in order (tick to include)"
        '
        'lstCodeParts
        '
        Me.lstCodeParts.Location = New System.Drawing.Point(15, 86)
        Me.lstCodeParts.Name = "lstCodeParts"
        Me.lstCodeParts.Size = New System.Drawing.Size(220, 200)
        Me.lstCodeParts.TabIndex = 4
        Me.lstCodeParts.CheckOnClick = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMoveUp.Location = New System.Drawing.Point(245, 86)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(90, 28)
        Me.btnMoveUp.TabIndex = 5
        Me.btnMoveUp.Text = "Move &Up"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMoveDown.Location = New System.Drawing.Point(245, 120)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(90, 28)
        Me.btnMoveDown.TabIndex = 6
        Me.btnMoveDown.Text = "Move &Down"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(245, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Starting number"
        '
        'txtStartingCode
        '
        Me.txtStartingCode.Location = New System.Drawing.Point(375, 167)
        Me.txtStartingCode.Name = "txtStartingCode"
        Me.txtStartingCode.Size = New System.Drawing.Size(80, 20)
        Me.txtStartingCode.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(245, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Digits in number"
        '
        'txtNoOfDigits
        '
        Me.txtNoOfDigits.Location = New System.Drawing.Point(375, 197)
        Me.txtNoOfDigits.Name = "txtNoOfDigits"
        Me.txtNoOfDigits.Size = New System.Drawing.Size(80, 20)
        Me.txtNoOfDigits.TabIndex = 10
        '
        'chkResetFlag
        '
        Me.chkResetFlag.Location = New System.Drawing.Point(245, 230)
        Me.chkResetFlag.Name = "chkResetFlag"
        Me.chkResetFlag.Size = New System.Drawing.Size(208, 17)
        Me.chkResetFlag.TabIndex = 11
        Me.chkResetFlag.Text = "Number per organisation"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(299, 300)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(380, 300)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 28)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmEmployeeCodeGeneration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 340)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkResetFlag)
        Me.Controls.Add(Me.txtNoOfDigits)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtStartingCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnMoveDown)
        Me.Controls.Add(Me.btnMoveUp)
        Me.Controls.Add(Me.lstCodeParts)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblOrganisation)
        Me.Controls.Add(Me.optOrganisationWise)
        Me.Controls.Add(Me.optCommon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmEmployeeCodeGeneration"
        Me.Text = "Employee Code Generation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optCommon As System.Windows.Forms.RadioButton
    Friend WithEvents optOrganisationWise As System.Windows.Forms.RadioButton
    Friend WithEvents lblOrganisation As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstCodeParts As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStartingCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNoOfDigits As System.Windows.Forms.TextBox
    Friend WithEvents chkResetFlag As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
