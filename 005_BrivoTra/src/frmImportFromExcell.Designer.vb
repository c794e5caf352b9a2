<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromExcell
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
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.dgvEmployees = New System.Windows.Forms.DataGridView()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.butImportSelectedRecord = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgvEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lnkBrowse
        '
        Me.lnkBrowse.Location = New System.Drawing.Point(15, 40)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(60, 13)
        Me.lnkBrowse.TabIndex = 1
        Me.lnkBrowse.Text = "Excel File"
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(85, 37)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(560, 20)
        Me.txtFilePath.TabIndex = 2
        Me.txtFilePath.ReadOnly = True
        '
        'btnRead
        '
        Me.btnRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRead.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnRead.Location = New System.Drawing.Point(655, 34)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(90, 28)
        Me.btnRead.TabIndex = 3
        Me.btnRead.Text = "&Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'dgvEmployees
        '
        Me.dgvEmployees.Location = New System.Drawing.Point(15, 70)
        Me.dgvEmployees.Name = "dgvEmployees"
        Me.dgvEmployees.Size = New System.Drawing.Size(830, 340)
        Me.dgvEmployees.TabIndex = 4
        Me.dgvEmployees.AllowUserToAddRows = False
        Me.dgvEmployees.RowHeadersVisible = False
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Location = New System.Drawing.Point(15, 420)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(104, 17)
        Me.chkSelectAll.TabIndex = 5
        Me.chkSelectAll.Text = "Select All"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(150, 421)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(6, 13)
        Me.lblCount.TabIndex = 6
        Me.lblCount.Text = ""
        '
        'butImportSelectedRecord
        '
        Me.butImportSelectedRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butImportSelectedRecord.ForeColor = System.Drawing.Color.BlueViolet
        Me.butImportSelectedRecord.Location = New System.Drawing.Point(600, 440)
        Me.butImportSelectedRecord.Name = "butImportSelectedRecord"
        Me.butImportSelectedRecord.Size = New System.Drawing.Size(150, 28)
        Me.butImportSelectedRecord.TabIndex = 7
        Me.butImportSelectedRecord.Text = "&Import Selected"
        Me.butImportSelectedRecord.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(760, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 28)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmImportFromExcell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 480)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.butImportSelectedRecord)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.dgvEmployees)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.lnkBrowse)
        Me.Controls.Add(Me.lblOrganisation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmImportFromExcell"
        Me.Text = "Import Master Data From Excel Sheet"
        CType(Me.dgvEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrganisation As System.Windows.Forms.Label
    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents dgvEmployees As System.Windows.Forms.DataGridView
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents butImportSelectedRecord As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
