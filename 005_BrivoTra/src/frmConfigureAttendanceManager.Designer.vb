<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigureAttendanceManager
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCompanyHeader = New System.Windows.Forms.TextBox()
        Me.btnHeaderFont = New System.Windows.Forms.Button()
        Me.grpEvents = New System.Windows.Forms.GroupBox()
        Me.lstEvents = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpEventDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEventHeading = New System.Windows.Forms.TextBox()
        Me.chkDisplayEvent = New System.Windows.Forms.CheckBox()
        Me.btnEventFont = New System.Windows.Forms.Button()
        Me.btnAddEvent = New System.Windows.Forms.Button()
        Me.btnNewEvent = New System.Windows.Forms.Button()
        Me.btnRemoveEvent = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpEvents.SuspendLayout()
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Company Heading"
        '
        'txtCompanyHeader
        '
        Me.txtCompanyHeader.Location = New System.Drawing.Point(15, 60)
        Me.txtCompanyHeader.Name = "txtCompanyHeader"
        Me.txtCompanyHeader.Size = New System.Drawing.Size(440, 28)
        Me.txtCompanyHeader.TabIndex = 2
        Me.txtCompanyHeader.MaxLength = 100
        '
        'btnHeaderFont
        '
        Me.btnHeaderFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHeaderFont.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnHeaderFont.Location = New System.Drawing.Point(465, 60)
        Me.btnHeaderFont.Name = "btnHeaderFont"
        Me.btnHeaderFont.Size = New System.Drawing.Size(80, 28)
        Me.btnHeaderFont.TabIndex = 3
        Me.btnHeaderFont.Text = "&Font..."
        Me.btnHeaderFont.UseVisualStyleBackColor = True
        '
        'grpEvents
        '
        Me.grpEvents.Controls.Add(Me.lstEvents)
        Me.grpEvents.Controls.Add(Me.Label2)
        Me.grpEvents.Controls.Add(Me.dtpEventDate)
        Me.grpEvents.Controls.Add(Me.Label3)
        Me.grpEvents.Controls.Add(Me.txtEventHeading)
        Me.grpEvents.Controls.Add(Me.chkDisplayEvent)
        Me.grpEvents.Controls.Add(Me.btnEventFont)
        Me.grpEvents.Controls.Add(Me.btnAddEvent)
        Me.grpEvents.Controls.Add(Me.btnNewEvent)
        Me.grpEvents.Controls.Add(Me.btnRemoveEvent)
        Me.grpEvents.Location = New System.Drawing.Point(15, 100)
        Me.grpEvents.Name = "grpEvents"
        Me.grpEvents.Size = New System.Drawing.Size(530, 280)
        Me.grpEvents.TabIndex = 4
        Me.grpEvents.Text = "Events"
        '
        'lstEvents
        '
        Me.lstEvents.Location = New System.Drawing.Point(10, 20)
        Me.lstEvents.Name = "lstEvents"
        Me.lstEvents.Size = New System.Drawing.Size(250, 250)
        Me.lstEvents.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Date"
        '
        'dtpEventDate
        '
        Me.dtpEventDate.Location = New System.Drawing.Point(330, 20)
        Me.dtpEventDate.Name = "dtpEventDate"
        Me.dtpEventDate.Size = New System.Drawing.Size(120, 20)
        Me.dtpEventDate.TabIndex = 7
        Me.dtpEventDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEventDate.CustomFormat = "dd/MM/yyyy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(270, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Heading"
        '
        'txtEventHeading
        '
        Me.txtEventHeading.Location = New System.Drawing.Point(270, 70)
        Me.txtEventHeading.Name = "txtEventHeading"
        Me.txtEventHeading.Size = New System.Drawing.Size(250, 60)
        Me.txtEventHeading.TabIndex = 9
        Me.txtEventHeading.Multiline = True
        Me.txtEventHeading.MaxLength = 100
        '
        'chkDisplayEvent
        '
        Me.chkDisplayEvent.Location = New System.Drawing.Point(270, 138)
        Me.chkDisplayEvent.Name = "chkDisplayEvent"
        Me.chkDisplayEvent.Size = New System.Drawing.Size(80, 17)
        Me.chkDisplayEvent.TabIndex = 10
        Me.chkDisplayEvent.Text = "Display"
        '
        'btnEventFont
        '
        Me.btnEventFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEventFont.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnEventFont.Location = New System.Drawing.Point(440, 134)
        Me.btnEventFont.Name = "btnEventFont"
        Me.btnEventFont.Size = New System.Drawing.Size(80, 28)
        Me.btnEventFont.TabIndex = 11
        Me.btnEventFont.Text = "Fo&nt..."
        Me.btnEventFont.UseVisualStyleBackColor = True
        '
        'btnAddEvent
        '
        Me.btnAddEvent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddEvent.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAddEvent.Location = New System.Drawing.Point(270, 175)
        Me.btnAddEvent.Name = "btnAddEvent"
        Me.btnAddEvent.Size = New System.Drawing.Size(120, 28)
        Me.btnAddEvent.TabIndex = 12
        Me.btnAddEvent.Text = "&Add / Update"
        Me.btnAddEvent.UseVisualStyleBackColor = True
        '
        'btnNewEvent
        '
        Me.btnNewEvent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewEvent.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnNewEvent.Location = New System.Drawing.Point(400, 175)
        Me.btnNewEvent.Name = "btnNewEvent"
        Me.btnNewEvent.Size = New System.Drawing.Size(120, 28)
        Me.btnNewEvent.TabIndex = 13
        Me.btnNewEvent.Text = "&New"
        Me.btnNewEvent.UseVisualStyleBackColor = True
        '
        'btnRemoveEvent
        '
        Me.btnRemoveEvent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveEvent.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnRemoveEvent.Location = New System.Drawing.Point(270, 210)
        Me.btnRemoveEvent.Name = "btnRemoveEvent"
        Me.btnRemoveEvent.Size = New System.Drawing.Size(120, 28)
        Me.btnRemoveEvent.TabIndex = 14
        Me.btnRemoveEvent.Text = "&Remove"
        Me.btnRemoveEvent.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(389, 390)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(470, 390)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 28)
        Me.btnClose.TabIndex = 16
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmConfigureAttendanceManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 430)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpEvents)
        Me.Controls.Add(Me.btnHeaderFont)
        Me.Controls.Add(Me.txtCompanyHeader)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblOrganisation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmConfigureAttendanceManager"
        Me.Text = "Attendance Manager"
        Me.grpEvents.ResumeLayout(False)
        Me.grpEvents.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrganisation As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyHeader As System.Windows.Forms.TextBox
    Friend WithEvents btnHeaderFont As System.Windows.Forms.Button
    Friend WithEvents grpEvents As System.Windows.Forms.GroupBox
    Friend WithEvents lstEvents As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpEventDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEventHeading As System.Windows.Forms.TextBox
    Friend WithEvents chkDisplayEvent As System.Windows.Forms.CheckBox
    Friend WithEvents btnEventFont As System.Windows.Forms.Button
    Friend WithEvents btnAddEvent As System.Windows.Forms.Button
    Friend WithEvents btnNewEvent As System.Windows.Forms.Button
    Friend WithEvents btnRemoveEvent As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
