Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeIndex))
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.cboMonth)
        Me.GroupBox5.Controls.Add(Me.sprFixedWeeklyOff)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.chkUseFlexibleWeeklyOff)
        Me.GroupBox5.Controls.Add(Me.chkUseFixedWeeklyOff)
        Me.GroupBox5.Controls.Add(Me.cboWeeklyOffDate)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(-1, 33)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(851, 455)
        Me.GroupBox5.TabIndex = 237
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Select Weekly Off(s) Pattern and effective period"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(424, 372)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(347, 18)
        Me.Label19.TabIndex = 238
        Me.Label19.Text = "Click on date which you want to mark as weekly Off"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(596, 126)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 18)
        Me.Label7.TabIndex = 192
        Me.Label7.Text = "Month"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 373)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 18)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Remark (if any)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(705, 126)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 18)
        Me.Label8.TabIndex = 194
        Me.Label8.Text = "for"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(417, 126)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(169, 18)
        Me.Label17.TabIndex = 237
        Me.Label17.Text = "Felxible Weekly Off(s) of"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 126)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(221, 18)
        Me.Label14.TabIndex = 235
        Me.Label14.Text = "Define Fixed Weekly Off(s) here."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 65)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 17)
        Me.Label9.TabIndex = 234
        Me.Label9.Text = "Weekly Off(s) pattern type"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 33)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(268, 17)
        Me.Label16.TabIndex = 232
        Me.Label16.Text = "Weekly Off(s) pattern effective from"
        '
        'btnWeeklyOffClose
        '
        Me.btnWeeklyOffClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnWeeklyOffClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWeeklyOffClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeeklyOffClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnWeeklyOffClose.Location = New System.Drawing.Point(481, 497)
        Me.btnWeeklyOffClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWeeklyOffClose.Name = "btnWeeklyOffClose"
        Me.btnWeeklyOffClose.Size = New System.Drawing.Size(105, 30)
        Me.btnWeeklyOffClose.TabIndex = 228
        Me.btnWeeklyOffClose.Text = "&Close"
        Me.btnWeeklyOffClose.UseVisualStyleBackColor = True
        '
        'lblWeeklyOffDefinition
        '
        Me.lblWeeklyOffDefinition.BackColor = System.Drawing.Color.Transparent
        Me.lblWeeklyOffDefinition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeeklyOffDefinition.ForeColor = System.Drawing.Color.Black
        Me.lblWeeklyOffDefinition.Location = New System.Drawing.Point(-1, 7)
        Me.lblWeeklyOffDefinition.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWeeklyOffDefinition.Name = "lblWeeklyOffDefinition"
        Me.lblWeeklyOffDefinition.Size = New System.Drawing.Size(848, 22)
        Me.lblWeeklyOffDefinition.TabIndex = 188
        Me.lblWeeklyOffDefinition.Text = "Weekly Off Definition"
        Me.lblWeeklyOffDefinition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblReadOnly
        '
        Me.lblReadOnly.AutoSize = True
        Me.lblReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadOnly.ForeColor = System.Drawing.Color.Red
        Me.lblReadOnly.Location = New System.Drawing.Point(809, 1)
        Me.lblReadOnly.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReadOnly.Name = "lblReadOnly"
        Me.lblReadOnly.Size = New System.Drawing.Size(110, 20)
        Me.lblReadOnly.TabIndex = 241
        Me.lblReadOnly.Text = "(Read Only)"
        Me.lblReadOnly.Visible = False
        '
        'pnlDocumentAttatched
        '
        Me.pnlDocumentAttatched.BackColor = System.Drawing.Color.Transparent
        Me.pnlDocumentAttatched.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocumentAttatched.Controls.Add(Me.lstDocList)
        Me.pnlDocumentAttatched.Controls.Add(Me.btnAddDoc)
        Me.pnlDocumentAttatched.Controls.Add(Me.Label23)
        Me.pnlDocumentAttatched.Controls.Add(Me.btnCloseDocument)
        Me.pnlDocumentAttatched.Controls.Add(Me.btnDeleteDocument)
        Me.pnlDocumentAttatched.Controls.Add(Me.btnOpenDocument)
        Me.pnlDocumentAttatched.Location = New System.Drawing.Point(455, 836)
        Me.pnlDocumentAttatched.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDocumentAttatched.Name = "pnlDocumentAttatched"
        Me.pnlDocumentAttatched.Size = New System.Drawing.Size(27, 34)
        Me.pnlDocumentAttatched.TabIndex = 242
        Me.pnlDocumentAttatched.Visible = False
        '
        'lstDocList
        '
        Me.lstDocList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDocList.Location = New System.Drawing.Point(7, 48)
        Me.lstDocList.Margin = New System.Windows.Forms.Padding(4)
        Me.lstDocList.MultiSelect = False
        Me.lstDocList.Name = "lstDocList"
        Me.lstDocList.Size = New System.Drawing.Size(797, 438)
        Me.lstDocList.TabIndex = 253
        Me.lstDocList.UseCompatibleStateImageBehavior = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(17, 9)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(168, 18)
        Me.Label23.TabIndex = 242
        Me.Label23.Text = "List of Document(s) ."
        '
        'picEmployeePhoto
        '
        Me.picEmployeePhoto.BackColor = System.Drawing.Color.Transparent
        Me.picEmployeePhoto.BackgroundImage = CType(resources.GetObject("picEmployeePhoto.BackgroundImage"), System.Drawing.Image)
        Me.picEmployeePhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployeePhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEmployeePhoto.Location = New System.Drawing.Point(176, 11)
        Me.picEmployeePhoto.Margin = New System.Windows.Forms.Padding(4)
        Me.picEmployeePhoto.Name = "picEmployeePhoto"
        Me.picEmployeePhoto.Size = New System.Drawing.Size(91, 81)
        Me.picEmployeePhoto.TabIndex = 120
        Me.picEmployeePhoto.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.mskAadharNo)
        Me.GroupBox3.Controls.Add(Me.txtEIDName)
        Me.GroupBox3.Controls.Add(Me.mskEID)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(419, 512)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(925, 251)
        Me.GroupBox3.TabIndex = 243
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AADHAR DETAILS"
        Me.GroupBox3.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(17, 165)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 17)
        Me.Label32.TabIndex = 201
        Me.Label32.Text = "IFSC Code"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(17, 133)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(132, 17)
        Me.Label31.TabIndex = 200
        Me.Label31.Text = "Bank Account No"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(17, 101)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 17)
        Me.Label29.TabIndex = 199
        Me.Label29.Text = "AADHAR No."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(17, 66)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(205, 17)
        Me.Label28.TabIndex = 198
        Me.Label28.Text = "Employee Name as per EID"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(17, 33)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(295, 17)
        Me.Label27.TabIndex = 197
        Me.Label27.Text = "EID (Enrolment ID) (16 char including /)"
        '
        'btnAppointmentLetter
        '
        Me.btnAppointmentLetter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAppointmentLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAppointmentLetter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAppointmentLetter.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAppointmentLetter.Location = New System.Drawing.Point(951, 5)
        Me.btnAppointmentLetter.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAppointmentLetter.Name = "btnAppointmentLetter"
        Me.btnAppointmentLetter.Size = New System.Drawing.Size(153, 30)
        Me.btnAppointmentLetter.TabIndex = 244
        Me.btnAppointmentLetter.Text = "Appointment Letter"
        Me.btnAppointmentLetter.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(421, 290)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 17)
        Me.Label33.TabIndex = 245
        Me.Label33.Text = "UAN"
        '
        'lblEmpRemark
        '
        Me.lblEmpRemark.AutoSize = True
        Me.lblEmpRemark.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpRemark.ForeColor = System.Drawing.Color.Black
        Me.lblEmpRemark.Location = New System.Drawing.Point(748, 453)
        Me.lblEmpRemark.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpRemark.Name = "lblEmpRemark"
        Me.lblEmpRemark.Size = New System.Drawing.Size(105, 17)
        Me.lblEmpRemark.TabIndex = 203
        Me.lblEmpRemark.Text = "Remark (if any)"
        '
        'lblEmpAttID
        '
        Me.lblEmpAttID.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpAttID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpAttID.ForeColor = System.Drawing.Color.Black
        Me.lblEmpAttID.Location = New System.Drawing.Point(7, 43)
        Me.lblEmpAttID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpAttID.Name = "lblEmpAttID"
        Me.lblEmpAttID.Size = New System.Drawing.Size(132, 20)
        Me.lblEmpAttID.TabIndex = 152
        Me.lblEmpAttID.Text = "External Att.Emp.ID"
        '
        'lblSrNo
        '
        Me.lblSrNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSrNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrNo.ForeColor = System.Drawing.Color.Black
        Me.lblSrNo.Location = New System.Drawing.Point(3, 16)
        Me.lblSrNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSrNo.Name = "lblSrNo"
        Me.lblSrNo.Size = New System.Drawing.Size(48, 17)
        Me.lblSrNo.TabIndex = 206
        Me.lblSrNo.Text = "Sr.No."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtAttendanceID)
        Me.GroupBox1.Controls.Add(Me.picEmployeePhoto)
        Me.GroupBox1.Controls.Add(Me.picDeleteEmployeePhoto)
        Me.GroupBox1.Controls.Add(Me.picPhotoPath)
        Me.GroupBox1.Controls.Add(Me.lblEmpAttID)
        Me.GroupBox1.Controls.Add(Me.lblSrNo)
        Me.GroupBox1.Controls.Add(Me.txtEmployeeSrNo)
        Me.GroupBox1.Controls.Add(Me.picEmployeeDocuments)
        Me.GroupBox1.Location = New System.Drawing.Point(1075, 34)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(272, 94)
        Me.GroupBox1.TabIndex = 247
        Me.GroupBox1.TabStop = False
        '
        'lblCostCenterName
        '
        Me.lblCostCenterName.AutoSize = True
        Me.lblCostCenterName.BackColor = System.Drawing.Color.Transparent
        Me.lblCostCenterName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostCenterName.ForeColor = System.Drawing.Color.Black
        Me.lblCostCenterName.Location = New System.Drawing.Point(421, 398)
        Me.lblCostCenterName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCostCenterName.Name = "lblCostCenterName"
        Me.lblCostCenterName.Size = New System.Drawing.Size(123, 17)
        Me.lblCostCenterName.TabIndex = 248
        Me.lblCostCenterName.Text = "Cost Center Name"
        '
        'lblCostCenterNo
        '
        Me.lblCostCenterNo.AutoSize = True
        Me.lblCostCenterNo.BackColor = System.Drawing.Color.Transparent
        Me.lblCostCenterNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostCenterNo.ForeColor = System.Drawing.Color.Black
        Me.lblCostCenterNo.Location = New System.Drawing.Point(665, 398)
        Me.lblCostCenterNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCostCenterNo.Name = "lblCostCenterNo"
        Me.lblCostCenterNo.Size = New System.Drawing.Size(108, 17)
        Me.lblCostCenterNo.TabIndex = 250
        Me.lblCostCenterNo.Text = "Cost Center No."
        '
        'lblProbationDate
        '
        Me.lblProbationDate.AutoSize = True
        Me.lblProbationDate.BackColor = System.Drawing.Color.Transparent
        Me.lblProbationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProbationDate.ForeColor = System.Drawing.Color.Black
        Me.lblProbationDate.Location = New System.Drawing.Point(865, 398)
        Me.lblProbationDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProbationDate.Name = "lblProbationDate"
        Me.lblProbationDate.Size = New System.Drawing.Size(103, 17)
        Me.lblProbationDate.TabIndex = 252
        Me.lblProbationDate.Text = "Probation Date"
        '
        'lblConfrmationDate
        '
        Me.lblConfrmationDate.AutoSize = True
        Me.lblConfrmationDate.BackColor = System.Drawing.Color.Transparent
        Me.lblConfrmationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfrmationDate.ForeColor = System.Drawing.Color.Black
        Me.lblConfrmationDate.Location = New System.Drawing.Point(1071, 398)
        Me.lblConfrmationDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConfrmationDate.Name = "lblConfrmationDate"
        Me.lblConfrmationDate.Size = New System.Drawing.Size(137, 17)
        Me.lblConfrmationDate.TabIndex = 254
        Me.lblConfrmationDate.Text = "Date of Confirmation"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(1069, 186)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 17)
        Me.Label4.TabIndex = 256
        Me.Label4.Text = "Aadhaar No."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(1069, 210)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(103, 17)
        Me.Label34.TabIndex = 258
        Me.Label34.Text = "Aadhaar Name"
        '
        'frmEmployeeIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1355, 912)
        Me.Controls.Add(Me.chkABRYEligible)
        Me.Controls.Add(Me.txtAadhaarName)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtAadhaarNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskConfirmationDate)
        Me.Controls.Add(Me.lblConfrmationDate)
        Me.Controls.Add(Me.mskProbationDate)
        Me.Controls.Add(Me.lblProbationDate)
        Me.Controls.Add(Me.txtCostCenterNo)
        Me.Controls.Add(Me.lblCostCenterNo)
        Me.Controls.Add(Me.txtCostCenterName)
        Me.Controls.Add(Me.lblCostCenterName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkUnregisteredEmployee)
        Me.Controls.Add(Me.btnWeeklyOff)
        Me.Controls.Add(Me.txtDisbilityPercent)
        Me.Controls.Add(Me.lblEmpRemark)
        Me.Controls.Add(Me.chkPhysicallyHandicapped)
        Me.Controls.Add(Me.txtEmpRemark)
        Me.Controls.Add(Me.cboRotationPattern1)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.txtUAN)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chkAttendBonus)
        Me.Controls.Add(Me.txtChilds)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.grpEmpResidentialAddr)
        Me.Controls.Add(Me.chkDoNotComputeMLWF)
        Me.Controls.Add(Me.grpDeductions)
        Me.Controls.Add(Me.pnlDocumentAttatched)
        Me.Controls.Add(Me.lnkDeductions)
        Me.Controls.Add(Me.lblPayscale)
        Me.Controls.Add(Me.pnlWeeklyOff)
        Me.Controls.Add(Me.cboPayscaleRange)
        Me.Controls.Add(Me.pnlEmployeeOtherInfo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cboMaritalStatus)
        Me.Controls.Add(Me.sprYearlyPaymentSummary)
        Me.Controls.Add(Me.chkDoNotComputePT)
        Me.Controls.Add(Me.btnAppointmentLetter)
        Me.Controls.Add(Me.lblReadOnly)
        Me.Controls.Add(Me.chkShiftApplicable)
        Me.Controls.Add(Me.lblEmployeeHeading)
        Me.Controls.Add(Me.picEmpResidentialAAddr)
        Me.Controls.Add(Me.cboUpdateEmployee1)
        Me.Controls.Add(Me.cmdAddEmployee1)
        Me.Controls.Add(Me.cboWeeklyOff)
        Me.Controls.Add(Me.cboPaymentType)
        Me.Controls.Add(Me.lblPaymentType)
        Me.Controls.Add(Me.btnEmployeeOtherInformation)
        Me.Controls.Add(Me.btnOvertimeDetails)
        Me.Controls.Add(Me.lblNameOncard)
        Me.Controls.Add(Me.lblWeeklyOff)
        Me.Controls.Add(Me.btnEmployeeBankDetails)
        Me.Controls.Add(Me.btnEmployeeAdvanceDetails)
        Me.Controls.Add(Me.btnEmployeeLICDetails)
        Me.Controls.Add(Me.btnEmployeeLoanDetails)
        Me.Controls.Add(Me.lblPayScaleRange)
        Me.Controls.Add(Me.btnEmployeeESICDetails)
        Me.Controls.Add(Me.btnEmployeePFDetails)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdCancel1)
        Me.Controls.Add(Me.cmdAddUpdateEmployee1)
        Me.Controls.Add(Me.lblEPIN)
        Me.Controls.Add(Me.cboEmpGroup)
        Me.Controls.Add(Me.txtEmpPIN)
        Me.Controls.Add(Me.txtEmployeeId)
        Me.Controls.Add(Me.lblempID)
        Me.Controls.Add(Me.lblEmpGroup)
        Me.Controls.Add(Me.txtEmpPAN)
        Me.Controls.Add(Me.lblEPAN)
        Me.Controls.Add(Me.cboEmployementType)
        Me.Controls.Add(Me.cboEmpState)
        Me.Controls.Add(Me.mskPFApplicabledate)
        Me.Controls.Add(Me.lblPfApplicableDate)
        Me.Controls.Add(Me.txtNameOnCheck)
        Me.Controls.Add(Me.mskShiftDate)
        Me.Controls.Add(Me.lblFromDate)
        Me.Controls.Add(Me.lblRotationPattern)
        Me.Controls.Add(Me.lblEmployementType)
        Me.Controls.Add(Me.txtEAttPassword)
        Me.Controls.Add(Me.lblEmpPassword)
        Me.Controls.Add(Me.lblEAddr3)
        Me.Controls.Add(Me.lblEAddr2)
        Me.Controls.Add(Me.txtEmpEmail)
        Me.Controls.Add(Me.txtEmppassword)
        Me.Controls.Add(Me.lblEpassword)
        Me.Controls.Add(Me.lblEEmail)
        Me.Controls.Add(Me.txtEmpCellNo)
        Me.Controls.Add(Me.lblECell)
        Me.Controls.Add(Me.txtEmpPhone)
        Me.Controls.Add(Me.txtEmpSTDCode)
        Me.Controls.Add(Me.lblEPhone)
        Me.Controls.Add(Me.lblEState)
        Me.Controls.Add(Me.txtEmpDistrict)
        Me.Controls.Add(Me.lblEDistrict)
        Me.Controls.Add(Me.txtEmpCity)
        Me.Controls.Add(Me.lblECity)
        Me.Controls.Add(Me.txtEmpAddr3)
        Me.Controls.Add(Me.txtEmpAddr2)
        Me.Controls.Add(Me.txtEmpAddr1)
        Me.Controls.Add(Me.lblEAddr1)
        Me.Controls.Add(Me.cboClass)
        Me.Controls.Add(Me.cboDesignation)
        Me.Controls.Add(Me.cboDepartment)
        Me.Controls.Add(Me.cboWorkingAt)
        Me.Controls.Add(Me.cboBranch)
        Me.Controls.Add(Me.cboEmpSex)
        Me.Controls.Add(Me.lblWorkingAt)
        Me.Controls.Add(Me.cboEmpResStatus)
        Me.Controls.Add(Me.lblEBranch)
        Me.Controls.Add(Me.lblEResStatus)
        Me.Controls.Add(Me.txtempJoinDate)
        Me.Controls.Add(Me.lblEClass)
        Me.Controls.Add(Me.txtRetirementAge)
        Me.Controls.Add(Me.txtEmpLeavingDate)
        Me.Controls.Add(Me.lblEDept)
        Me.Controls.Add(Me.lblRetirementAge)
        Me.Controls.Add(Me.lblEjoinDate)
        Me.Controls.Add(Me.lblEdesignation)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.mskEmpDOB)
        Me.Controls.Add(Me.lblESex)
        Me.Controls.Add(Me.lblEDOB)
        Me.Controls.Add(Me.lblEleavingdate)
        Me.Controls.Add(Me.lblFatherName)
        Me.Controls.Add(Me.txtEmpFatherName)
        Me.Controls.Add(Me.cboNamePrefix)
        Me.Controls.Add(Me.txtEmpFirstName)
        Me.Controls.Add(Me.lblELastName)
        Me.Controls.Add(Me.lblEmiddleName)
        Me.Controls.Add(Me.txtEmpLastName)
        Me.Controls.Add(Me.txtEmpMiddleName)
        Me.Controls.Add(Me.lblEFirstName)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpPaymentModeandBankDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEmployeeIndex"
        Me.mnuAssesseeList.ResumeLayout(False)
        CType(Me.sprYearlyPaymentSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cnxtSpread.ResumeLayout(False)
        CType(Me.sprYearlyPaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEmpResidentialAddr.ResumeLayout(False)
        Me.grpEmpResidentialAddr.PerformLayout()
        Me.grpPaymentModeandBankDetails.ResumeLayout(False)
        Me.grpPaymentModeandBankDetails.PerformLayout()
        CType(Me.sprEmpBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmpBankDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEmployeeOtherInfo.ResumeLayout(False)
        Me.pnlEmployeeOtherInfo.PerformLayout()
        Me.grpRecruitementDetails.ResumeLayout(False)
        Me.grpRecruitementDetails.PerformLayout()
        CType(Me.sprTrainingDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTrainingDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPreviousEmployementDetails.ResumeLayout(False)
        CType(Me.sprPreviousEmployementDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPreviousEmployementDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.grpMaerialSupplied.ResumeLayout(False)
        CType(Me.sprMaterialSuppli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMaterialSuppli_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEmergencyInfo.ResumeLayout(False)
        Me.grpEmergencyInfo.PerformLayout()
        CType(Me.sprEmergencyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmergencyInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEducationalInfo.ResumeLayout(False)
        CType(Me.sprEducationalInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEducationalInfo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeductions.ResumeLayout(False)
        Me.grpDeductions.PerformLayout()
        CType(Me.sprDeductions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeductions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFixedWeeklyOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFixedWeeklyOff_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWeeklyOffDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWeeklyOffDates_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCopyEmpList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCopyEmpList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCopyCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCopyCriteria_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPhotoPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmpResidentialAAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteEmployeePhoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmployeeCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOrganisation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmployeeDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWeeklyOff.ResumeLayout(False)
        Me.grpCopyCriteria.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.pnlDocumentAttatched.ResumeLayout(False)
        Me.pnlDocumentAttatched.PerformLayout()
        CType(Me.picEmployeePhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
