Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeIndex))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.sprCopyCriteria.Size = New System.Drawing.Size(594, 104)
        Me.sprCopyCriteria.TabIndex = 240
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCopyCriteria.TextTipAppearance = TipAppearance2
        Me.EmployeeIndexToolTip.SetToolTip(Me.sprCopyCriteria, "Select Different criteria to filter Employee(s)")
        Me.sprCopyCriteria.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprCopyCriteria_Sheet1.Reset()
        Me.sprCopyCriteria_Sheet1.SheetName = "Sheet1"
        Me.sprCopyCriteria_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCopyCriteria_Sheet1.ColumnCount = 2
        Me.sprCopyCriteria_Sheet1.RowCount = 4
        Me.sprCopyCriteria_Sheet1.Cells.Get(0, 0).Value = "Branch"
        Me.sprCopyCriteria_Sheet1.Cells.Get(1, 0).Value = "Department"
        Me.sprCopyCriteria_Sheet1.Cells.Get(2, 0).Value = "Designation"
        Me.sprCopyCriteria_Sheet1.Cells.Get(3, 0).Value = "Class / Leavel"
        Me.sprCopyCriteria_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprCopyCriteria_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCopyCriteria_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCopyCriteria_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCopyCriteria_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprCopyCriteria_Sheet1.ColumnHeader.Visible = False
        Me.sprCopyCriteria_Sheet1.Columns.Get(0).Locked = True
        Me.sprCopyCriteria_Sheet1.Columns.Get(0).Width = 133.0!
        Me.sprCopyCriteria_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprCopyCriteria_Sheet1.Columns.Get(1).Width = 302.0!
        Me.sprCopyCriteria_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprCopyCriteria_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprCopyCriteria_Sheet1.PrintInfo.BestFitCols = True
        Me.sprCopyCriteria_Sheet1.PrintInfo.Footer = ""
        Me.sprCopyCriteria_Sheet1.PrintInfo.Header = ""
        Me.sprCopyCriteria_Sheet1.PrintInfo.JobName = ""
        Me.sprCopyCriteria_Sheet1.PrintInfo.Printer = ""
        CType(Me.sprCopyCriteria_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprCopyCriteria_Sheet1.RowHeader.Columns.Get(0).Width = 26.0!
        Me.sprCopyCriteria_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCopyCriteria_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprCopyCriteria_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me.sprCopyCriteria_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.None
        Me.sprCopyCriteria_Sheet1.RowHeader.Visible = False
        CType(Me.sprCopyCriteria_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.None
        Me.sprCopyCriteria_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCopyCriteria_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCopyCriteria_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.btnExitCopyWeeklyOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExitCopyWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExitCopyWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitCopyWeeklyOff.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExitCopyWeeklyOff.Location = New System.Drawing.Point(541, 487)
        Me.btnExitCopyWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExitCopyWeeklyOff.Name = "btnExitCopyWeeklyOff"
        Me.btnExitCopyWeeklyOff.Size = New System.Drawing.Size(68, 30)
        Me.btnExitCopyWeeklyOff.TabIndex = 242
        Me.btnExitCopyWeeklyOff.Text = "&Exit"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnExitCopyWeeklyOff, "Click herre to Exit from Copy Criteria.")
        Me.btnExitCopyWeeklyOff.UseVisualStyleBackColor = True
        Me.btnSaveCopyLeave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveCopyLeave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCopyLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveCopyLeave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveCopyLeave.Location = New System.Drawing.Point(472, 487)
        Me.btnSaveCopyLeave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveCopyLeave.Name = "btnSaveCopyLeave"
        Me.btnSaveCopyLeave.Size = New System.Drawing.Size(68, 30)
        Me.btnSaveCopyLeave.TabIndex = 241
        Me.btnSaveCopyLeave.Text = "&OK"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnSaveCopyLeave, "Click here to Copy Weekly Off Details for selected Employee(s).")
        Me.btnSaveCopyLeave.UseVisualStyleBackColor = True
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYear.Location = New System.Drawing.Point(735, 122)
        Me.txtYear.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYear.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtYear.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(67, 24)
        Me.txtYear.TabIndex = 195
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtYear, "Select Year")
        Me.txtYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboMonth.Location = New System.Drawing.Point(652, 122)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(59, 25)
        Me.cboMonth.TabIndex = 193
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboMonth, "Select Month")
        Me.chkUseFlexibleWeeklyOff.AutoSize = True
        Me.chkUseFlexibleWeeklyOff.BackColor = System.Drawing.Color.Transparent
        Me.chkUseFlexibleWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUseFlexibleWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseFlexibleWeeklyOff.Location = New System.Drawing.Point(304, 90)
        Me.chkUseFlexibleWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseFlexibleWeeklyOff.Name = "chkUseFlexibleWeeklyOff"
        Me.chkUseFlexibleWeeklyOff.Size = New System.Drawing.Size(206, 22)
        Me.chkUseFlexibleWeeklyOff.TabIndex = 189
        Me.chkUseFlexibleWeeklyOff.Text = "Use Flexible Weekly Off(s) "
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkUseFlexibleWeeklyOff, "Tick if you want to use Flexible Weekly Off(s) in a month.")
        Me.chkUseFlexibleWeeklyOff.UseVisualStyleBackColor = False
        Me.chkUseFixedWeeklyOff.AutoSize = True
        Me.chkUseFixedWeeklyOff.BackColor = System.Drawing.Color.Transparent
        Me.chkUseFixedWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkUseFixedWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseFixedWeeklyOff.Location = New System.Drawing.Point(304, 65)
        Me.chkUseFixedWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseFixedWeeklyOff.Name = "chkUseFixedWeeklyOff"
        Me.chkUseFixedWeeklyOff.Size = New System.Drawing.Size(261, 22)
        Me.chkUseFixedWeeklyOff.TabIndex = 0
        Me.chkUseFixedWeeklyOff.Text = "Use Fixed Weekly Off(s) in a Month"
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkUseFixedWeeklyOff, "Tick if you want to use Fixed weekly Off(s) in a  month.")
        Me.chkUseFixedWeeklyOff.UseVisualStyleBackColor = False
        Me.cboWeeklyOffDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeeklyOffDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeeklyOffDate.FormattingEnabled = True
        Me.cboWeeklyOffDate.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
        Me.cboWeeklyOffDate.Location = New System.Drawing.Point(307, 33)
        Me.cboWeeklyOffDate.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWeeklyOffDate.Name = "cboWeeklyOffDate"
        Me.cboWeeklyOffDate.Size = New System.Drawing.Size(212, 25)
        Me.cboWeeklyOffDate.TabIndex = 233
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboWeeklyOffDate, "Select Effective Date from which Weekly Off Pattern is applicable")
        Me.btnCopyWeeklyOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopyWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopyWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyWeeklyOff.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCopyWeeklyOff.Location = New System.Drawing.Point(371, 497)
        Me.btnCopyWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopyWeeklyOff.Name = "btnCopyWeeklyOff"
        Me.btnCopyWeeklyOff.Size = New System.Drawing.Size(105, 30)
        Me.btnCopyWeeklyOff.TabIndex = 229
        Me.btnCopyWeeklyOff.Text = "C&opy"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnCopyWeeklyOff, "Click here to copy the Selected Wmployee's Weekly Off Details to other Employees" &
        ".")
        Me.btnCopyWeeklyOff.UseVisualStyleBackColor = True
        Me.btnSaveWeeklyOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveWeeklyOff.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveWeeklyOff.Location = New System.Drawing.Point(260, 497)
        Me.btnSaveWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveWeeklyOff.Name = "btnSaveWeeklyOff"
        Me.btnSaveWeeklyOff.Size = New System.Drawing.Size(105, 30)
        Me.btnSaveWeeklyOff.TabIndex = 227
        Me.btnSaveWeeklyOff.Text = "&Save"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnSaveWeeklyOff, "Click here to save Weekly Off details.")
        Me.btnSaveWeeklyOff.UseVisualStyleBackColor = True
        Me.cboMaritalStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaritalStatus.DropDownWidth = 50
        Me.cboMaritalStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMaritalStatus.FormattingEnabled = True
        Me.cboMaritalStatus.Items.AddRange(New Object() {"Married", "Unmarried", "WIDOW/WIDOWER", "DIVORCEE"})
        Me.cboMaritalStatus.Location = New System.Drawing.Point(541, 421)
        Me.cboMaritalStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMaritalStatus.Name = "cboMaritalStatus"
        Me.cboMaritalStatus.Size = New System.Drawing.Size(88, 25)
        Me.cboMaritalStatus.TabIndex = 45
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboMaritalStatus, "Marital Status")
        Me.btnOpenDocument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenDocument.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenDocument.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnOpenDocument.Location = New System.Drawing.Point(567, 7)
        Me.btnOpenDocument.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenDocument.Name = "btnOpenDocument"
        Me.btnOpenDocument.Size = New System.Drawing.Size(79, 32)
        Me.btnOpenDocument.TabIndex = 239
        Me.btnOpenDocument.Text = "&Open"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnOpenDocument, "Click here to open selected document.")
        Me.btnOpenDocument.UseVisualStyleBackColor = True
        Me.btnDeleteDocument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteDocument.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteDocument.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDeleteDocument.Location = New System.Drawing.Point(647, 7)
        Me.btnDeleteDocument.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteDocument.Name = "btnDeleteDocument"
        Me.btnDeleteDocument.Size = New System.Drawing.Size(79, 32)
        Me.btnDeleteDocument.TabIndex = 240
        Me.btnDeleteDocument.Text = "&Delete"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnDeleteDocument, "Click here to delete selected document")
        Me.btnDeleteDocument.UseVisualStyleBackColor = True
        Me.btnCloseDocument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseDocument.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseDocument.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseDocument.Location = New System.Drawing.Point(727, 7)
        Me.btnCloseDocument.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseDocument.Name = "btnCloseDocument"
        Me.btnCloseDocument.Size = New System.Drawing.Size(79, 32)
        Me.btnCloseDocument.TabIndex = 241
        Me.btnCloseDocument.Text = "&Close"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnCloseDocument, "Click here to exit from Document(s) List.")
        Me.btnCloseDocument.UseVisualStyleBackColor = True
        Me.btnAddDoc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddDoc.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAddDoc.Location = New System.Drawing.Point(487, 7)
        Me.btnAddDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddDoc.Name = "btnAddDoc"
        Me.btnAddDoc.Size = New System.Drawing.Size(79, 32)
        Me.btnAddDoc.TabIndex = 252
        Me.btnAddDoc.Text = "&Add"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnAddDoc, "Click here to add New Document.")
        Me.btnAddDoc.UseVisualStyleBackColor = True
        Me.chkDoNotComputeMLWF.AutoSize = True
        Me.chkDoNotComputeMLWF.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotComputeMLWF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotComputeMLWF.Location = New System.Drawing.Point(751, 484)
        Me.chkDoNotComputeMLWF.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotComputeMLWF.Name = "chkDoNotComputeMLWF"
        Me.chkDoNotComputeMLWF.Size = New System.Drawing.Size(128, 21)
        Me.chkDoNotComputeMLWF.TabIndex = 52
        Me.chkDoNotComputeMLWF.Text = "compute MLWF "
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkDoNotComputeMLWF, "If Maharashtra Welfare fund of the Employee goes separately i.e not with other Em" &
        "ployees of the Organisation then Tick.")
        Me.chkDoNotComputeMLWF.UseVisualStyleBackColor = False
        Me.chkDoNotComputeMLWF.Visible = False
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.DropDownWidth = 220
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"", "Supervisory", "Managerial", "Other"})
        Me.cboCategory.Location = New System.Drawing.Point(541, 449)
        Me.cboCategory.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(195, 24)
        Me.cboCategory.TabIndex = 48
        Me.EmployeeIndexToolTip.SetToolTip(Me.cboCategory, "Payscale (Selected payscale will be applied as per the date of joining & F.Y. sel" &
        "ected on main index.)")
        Me.txtChilds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChilds.Location = New System.Drawing.Point(703, 423)
        Me.txtChilds.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChilds.Name = "txtChilds"
        Me.txtChilds.Size = New System.Drawing.Size(34, 22)
        Me.txtChilds.TabIndex = 46
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtChilds, "No. of Child use in Case of Children Education Allowance if applicable & using Sa" &
        "lary TDS Calculation")
        Me.butUpdateAllEmployeeInformation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butUpdateAllEmployeeInformation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butUpdateAllEmployeeInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butUpdateAllEmployeeInformation.ForeColor = System.Drawing.Color.BlueViolet
        Me.butUpdateAllEmployeeInformation.Location = New System.Drawing.Point(5, 742)
        Me.butUpdateAllEmployeeInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.butUpdateAllEmployeeInformation.Name = "butUpdateAllEmployeeInformation"
        Me.butUpdateAllEmployeeInformation.Size = New System.Drawing.Size(404, 30)
        Me.butUpdateAllEmployeeInformation.TabIndex = 253
        Me.butUpdateAllEmployeeInformation.Text = "Update Employee Information (Bulk)"
        Me.EmployeeIndexToolTip.SetToolTip(Me.butUpdateAllEmployeeInformation, "Employee Payment Mode & BAnk Details")
        Me.butUpdateAllEmployeeInformation.UseVisualStyleBackColor = True
        Me.chkAttendBonus.AutoSize = True
        Me.chkAttendBonus.BackColor = System.Drawing.Color.Transparent
        Me.chkAttendBonus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAttendBonus.Location = New System.Drawing.Point(593, 484)
        Me.chkAttendBonus.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAttendBonus.Name = "chkAttendBonus"
        Me.chkAttendBonus.Size = New System.Drawing.Size(142, 21)
        Me.chkAttendBonus.TabIndex = 51
        Me.chkAttendBonus.Text = "Attendance Bonus"
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkAttendBonus, "please tick if Attendance Bonus is applicable")
        Me.chkAttendBonus.UseVisualStyleBackColor = False
        Me.chkAttendBonus.Visible = False
        Me.picPhotoPath.BackColor = System.Drawing.Color.Transparent
        Me.picPhotoPath.BackgroundImage = CType(resources.GetObject("picPhotoPath.BackgroundImage"), System.Drawing.Image)
        Me.picPhotoPath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPhotoPath.Location = New System.Drawing.Point(148, 11)
        Me.picPhotoPath.Margin = New System.Windows.Forms.Padding(4)
        Me.picPhotoPath.Name = "picPhotoPath"
        Me.picPhotoPath.Size = New System.Drawing.Size(23, 21)
        Me.picPhotoPath.TabIndex = 236
        Me.picPhotoPath.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picPhotoPath, "Click here to browse Employee Photo")
        Me.picEmpResidentialAAddr.BackgroundImage = CType(resources.GetObject("picEmpResidentialAAddr.BackgroundImage"), System.Drawing.Image)
        Me.picEmpResidentialAAddr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmpResidentialAAddr.Location = New System.Drawing.Point(512, 239)
        Me.picEmpResidentialAAddr.Margin = New System.Windows.Forms.Padding(4)
        Me.picEmpResidentialAAddr.Name = "picEmpResidentialAAddr"
        Me.picEmpResidentialAAddr.Size = New System.Drawing.Size(23, 21)
        Me.picEmpResidentialAAddr.TabIndex = 232
        Me.picEmpResidentialAAddr.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picEmpResidentialAAddr, "Click here to view Eployee's Residential Address.")
        Me.picDeleteEmployeePhoto.BackColor = System.Drawing.Color.Transparent
        Me.picDeleteEmployeePhoto.BackgroundImage = CType(resources.GetObject("picDeleteEmployeePhoto.BackgroundImage"), System.Drawing.Image)
        Me.picDeleteEmployeePhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeleteEmployeePhoto.Location = New System.Drawing.Point(148, 34)
        Me.picDeleteEmployeePhoto.Margin = New System.Windows.Forms.Padding(4)
        Me.picDeleteEmployeePhoto.Name = "picDeleteEmployeePhoto"
        Me.picDeleteEmployeePhoto.Size = New System.Drawing.Size(23, 21)
        Me.picDeleteEmployeePhoto.TabIndex = 121
        Me.picDeleteEmployeePhoto.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picDeleteEmployeePhoto, "Click here to delete Employee Photo")
        Me.cmdFind.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdFind.BackgroundImage = CType(resources.GetObject("cmdFind.BackgroundImage"), System.Drawing.Image)
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.Location = New System.Drawing.Point(317, 44)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(27, 25)
        Me.cmdFind.TabIndex = 48
        Me.EmployeeIndexToolTip.SetToolTip(Me.cmdFind, "Click Here to get the List of Employee for selected criteria.")
        Me.cmdFind.UseVisualStyleBackColor = False
        Me.picEmployeeCount.BackgroundImage = CType(resources.GetObject("picEmployeeCount.BackgroundImage"), System.Drawing.Image)
        Me.picEmployeeCount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployeeCount.Location = New System.Drawing.Point(7, 527)
        Me.picEmployeeCount.Margin = New System.Windows.Forms.Padding(4)
        Me.picEmployeeCount.Name = "picEmployeeCount"
        Me.picEmployeeCount.Size = New System.Drawing.Size(23, 21)
        Me.picEmployeeCount.TabIndex = 251
        Me.picEmployeeCount.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picEmployeeCount, "Click Here to view Employee Count")
        Me.picDeductee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeductee.Location = New System.Drawing.Point(381, 273)
        Me.picDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.picDeductee.Name = "picDeductee"
        Me.picDeductee.Size = New System.Drawing.Size(29, 31)
        Me.picDeductee.TabIndex = 249
        Me.picDeductee.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picDeductee, "Click here to view Deductee Details.")
        Me.picDeductee.Visible = False
        Me.picOrganisation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picOrganisation.Location = New System.Drawing.Point(381, 165)
        Me.picOrganisation.Margin = New System.Windows.Forms.Padding(4)
        Me.picOrganisation.Name = "picOrganisation"
        Me.picOrganisation.Size = New System.Drawing.Size(29, 31)
        Me.picOrganisation.TabIndex = 247
        Me.picOrganisation.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picOrganisation, "Click here to view Organisation details.")
        Me.mskEID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskEID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskEID.Location = New System.Drawing.Point(333, 28)
        Me.mskEID.Margin = New System.Windows.Forms.Padding(4)
        Me.mskEID.Mask = "0000/00000/00000"
        Me.mskEID.Name = "mskEID"
        Me.mskEID.Size = New System.Drawing.Size(142, 23)
        Me.mskEID.TabIndex = 202
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskEID, "EID(Enrolment ID) ( Maximum 16 character including /)")
        Me.mskEID.ValidatingType = GetType(Date)
        Me.txtEIDName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEIDName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEIDName.Location = New System.Drawing.Point(333, 62)
        Me.txtEIDName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEIDName.MaxLength = 50
        Me.txtEIDName.Name = "txtEIDName"
        Me.txtEIDName.Size = New System.Drawing.Size(549, 23)
        Me.txtEIDName.TabIndex = 203
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEIDName, "First Name ( Max. 50 characters)")
        Me.mskAadharNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAadharNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAadharNo.Location = New System.Drawing.Point(333, 96)
        Me.mskAadharNo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskAadharNo.Mask = "000000000000"
        Me.mskAadharNo.Name = "mskAadharNo"
        Me.mskAadharNo.Size = New System.Drawing.Size(142, 23)
        Me.mskAadharNo.TabIndex = 204
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskAadharNo, "PF Applicable Date")
        Me.mskAadharNo.ValidatingType = GetType(Date)
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(333, 128)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.MaxLength = 15
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(143, 23)
        Me.TextBox2.TabIndex = 205
        Me.EmployeeIndexToolTip.SetToolTip(Me.TextBox2, "Cell No.")
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(333, 160)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.MaxLength = 25
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(143, 23)
        Me.TextBox3.TabIndex = 206
        Me.EmployeeIndexToolTip.SetToolTip(Me.TextBox3, "Cell No.")
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(8, 636)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox4.TabIndex = 255
        Me.PictureBox4.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox4, "Show Help")
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Location = New System.Drawing.Point(51, 636)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox8.TabIndex = 256
        Me.PictureBox8.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox8, "Delete Employee")
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Location = New System.Drawing.Point(93, 636)
        Me.PictureBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox10.TabIndex = 257
        Me.PictureBox10.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox10, "Show Calendar")
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Location = New System.Drawing.Point(136, 636)
        Me.PictureBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox12.TabIndex = 258
        Me.PictureBox12.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox12, "Open Windows Calculator")
        Me.PictureBox14.BackgroundImage = CType(resources.GetObject("PictureBox14.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox14.Location = New System.Drawing.Point(179, 636)
        Me.PictureBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox14.TabIndex = 259
        Me.PictureBox14.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox14, "Open TaxPro Calculator")
        Me.PictureBox18.BackgroundImage = CType(resources.GetObject("PictureBox18.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox18.Location = New System.Drawing.Point(220, 636)
        Me.PictureBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox18.TabIndex = 261
        Me.PictureBox18.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox18, "About TaxPro EnterPrize")
        Me.PictureBox34.BackgroundImage = CType(resources.GetObject("PictureBox34.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox34.Location = New System.Drawing.Point(263, 636)
        Me.PictureBox34.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox34.TabIndex = 262
        Me.PictureBox34.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox34, "TaxPro IT With Advance Tax")
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(305, 636)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 37)
        Me.PictureBox1.TabIndex = 263
        Me.PictureBox1.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.PictureBox1, "Mark / Unmark For SMS")
        Me.txtUAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUAN.Location = New System.Drawing.Point(541, 287)
        Me.txtUAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUAN.MaxLength = 25
        Me.txtUAN.Name = "txtUAN"
        Me.txtUAN.Size = New System.Drawing.Size(195, 23)
        Me.txtUAN.TabIndex = 28
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtUAN, "UAN")
        Me.txtEmpRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpRemark.Location = New System.Drawing.Point(868, 449)
        Me.txtEmpRemark.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpRemark.Multiline = True
        Me.txtEmpRemark.Name = "txtEmpRemark"
        Me.txtEmpRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmpRemark.Size = New System.Drawing.Size(478, 32)
        Me.txtEmpRemark.TabIndex = 49
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmpRemark, "Remark ")
        Me.txtAttendanceID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAttendanceID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAttendanceID.Location = New System.Drawing.Point(59, 66)
        Me.txtAttendanceID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAttendanceID.MaxLength = 50
        Me.txtAttendanceID.Name = "txtAttendanceID"
        Me.txtAttendanceID.Size = New System.Drawing.Size(87, 23)
        Me.txtAttendanceID.TabIndex = 1
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtAttendanceID, "Employee ID for External Attendance System.It must be Numeric.")
        Me.btnWeeklyOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnWeeklyOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeeklyOff.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnWeeklyOff.Location = New System.Drawing.Point(1253, 767)
        Me.btnWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWeeklyOff.Name = "btnWeeklyOff"
        Me.btnWeeklyOff.Size = New System.Drawing.Size(93, 30)
        Me.btnWeeklyOff.TabIndex = 202
        Me.btnWeeklyOff.Text = "Weekly Off"
        Me.EmployeeIndexToolTip.SetToolTip(Me.btnWeeklyOff, "Click here to define Weekly Off Details of Employee.")
        Me.btnWeeklyOff.UseVisualStyleBackColor = True
        Me.chkPhysicallyHandicapped.AutoSize = True
        Me.chkPhysicallyHandicapped.BackColor = System.Drawing.Color.Transparent
        Me.chkPhysicallyHandicapped.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPhysicallyHandicapped.Location = New System.Drawing.Point(1076, 367)
        Me.chkPhysicallyHandicapped.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPhysicallyHandicapped.Name = "chkPhysicallyHandicapped"
        Me.chkPhysicallyHandicapped.Size = New System.Drawing.Size(212, 21)
        Me.chkPhysicallyHandicapped.TabIndex = 38
        Me.chkPhysicallyHandicapped.Text = "Physically Handicapped      %"
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkPhysicallyHandicapped, "Tick if Employee is Physically Handicapped")
        Me.chkPhysicallyHandicapped.UseVisualStyleBackColor = False
        Me.txtDisbilityPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisbilityPercent.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDisbilityPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisbilityPercent.Location = New System.Drawing.Point(1297, 366)
        Me.txtDisbilityPercent.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDisbilityPercent.MaxLength = 2
        Me.txtDisbilityPercent.Name = "txtDisbilityPercent"
        Me.txtDisbilityPercent.Size = New System.Drawing.Size(49, 23)
        Me.txtDisbilityPercent.TabIndex = 40
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtDisbilityPercent, "Enter the Disability Percent")
        Me.chkUnregisteredEmployee.AutoSize = True
        Me.chkUnregisteredEmployee.BackColor = System.Drawing.Color.Transparent
        Me.chkUnregisteredEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUnregisteredEmployee.Location = New System.Drawing.Point(784, 836)
        Me.chkUnregisteredEmployee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUnregisteredEmployee.Name = "chkUnregisteredEmployee"
        Me.chkUnregisteredEmployee.Size = New System.Drawing.Size(184, 21)
        Me.chkUnregisteredEmployee.TabIndex = 204
        Me.chkUnregisteredEmployee.Text = "Un-Registered Employee"
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkUnregisteredEmployee, "Tick if the Selected Employee is not a Registered Employee.")
        Me.chkUnregisteredEmployee.UseVisualStyleBackColor = False
        Me.txtEmployeeSrNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeSrNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeSrNo.Location = New System.Drawing.Point(59, 12)
        Me.txtEmployeeSrNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeSrNo.MaxLength = 50
        Me.txtEmployeeSrNo.Name = "txtEmployeeSrNo"
        Me.txtEmployeeSrNo.Size = New System.Drawing.Size(87, 23)
        Me.txtEmployeeSrNo.TabIndex = 0
        Me.txtEmployeeSrNo.Text = "10"
        Me.txtEmployeeSrNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtEmployeeSrNo, "Numeric field.Sr.No. of the Employee,It can be assigned on basis of seniority,des" &
        "ignation,joinig sequence etc." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "& will be helpful if  sorting on Sr.No. is required.")
        Me.picEmployeeDocuments.BackColor = System.Drawing.Color.Transparent
        Me.picEmployeeDocuments.BackgroundImage = CType(resources.GetObject("picEmployeeDocuments.BackgroundImage"), System.Drawing.Image)
        Me.picEmployeeDocuments.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployeeDocuments.Location = New System.Drawing.Point(148, 63)
        Me.picEmployeeDocuments.Margin = New System.Windows.Forms.Padding(4)
        Me.picEmployeeDocuments.Name = "picEmployeeDocuments"
        Me.picEmployeeDocuments.Size = New System.Drawing.Size(23, 21)
        Me.picEmployeeDocuments.TabIndex = 237
        Me.picEmployeeDocuments.TabStop = False
        Me.EmployeeIndexToolTip.SetToolTip(Me.picEmployeeDocuments, "Click here to add Documents submitted by the Employee")
        Me.txtCostCenterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostCenterName.Location = New System.Drawing.Point(541, 393)
        Me.txtCostCenterName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCostCenterName.Name = "txtCostCenterName"
        Me.txtCostCenterName.Size = New System.Drawing.Size(118, 22)
        Me.txtCostCenterName.TabIndex = 41
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtCostCenterName, "Passsword for Daily Attendance.")
        Me.txtCostCenterNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostCenterNo.Location = New System.Drawing.Point(772, 393)
        Me.txtCostCenterNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCostCenterNo.Name = "txtCostCenterNo"
        Me.txtCostCenterNo.Size = New System.Drawing.Size(89, 22)
        Me.txtCostCenterNo.TabIndex = 42
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtCostCenterNo, "Passsword for Daily Attendance.")
        Me.mskProbationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskProbationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskProbationDate.Location = New System.Drawing.Point(972, 393)
        Me.mskProbationDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskProbationDate.Mask = "00/00/0000"
        Me.mskProbationDate.Name = "mskProbationDate"
        Me.mskProbationDate.Size = New System.Drawing.Size(91, 23)
        Me.mskProbationDate.TabIndex = 43
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskProbationDate, "Date from which the Rotation Pattern will be applicable")
        Me.mskProbationDate.ValidatingType = GetType(Date)
        Me.mskConfirmationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskConfirmationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskConfirmationDate.Location = New System.Drawing.Point(1252, 393)
        Me.mskConfirmationDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskConfirmationDate.Mask = "00/00/0000"
        Me.mskConfirmationDate.Name = "mskConfirmationDate"
        Me.mskConfirmationDate.Size = New System.Drawing.Size(94, 23)
        Me.mskConfirmationDate.TabIndex = 44
        Me.EmployeeIndexToolTip.SetToolTip(Me.mskConfirmationDate, "Date from which the Rotation Pattern will be applicable")
        Me.mskConfirmationDate.ValidatingType = GetType(Date)
        Me.txtAadhaarNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadhaarNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAadhaarNo.Location = New System.Drawing.Point(1168, 181)
        Me.txtAadhaarNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAadhaarNo.MaxLength = 50
        Me.txtAadhaarNo.Name = "txtAadhaarNo"
        Me.txtAadhaarNo.Size = New System.Drawing.Size(175, 23)
        Me.txtAadhaarNo.TabIndex = 17
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtAadhaarNo, "Last Name ( Max. 50 characters)")
        Me.txtAadhaarName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadhaarName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAadhaarName.Location = New System.Drawing.Point(1168, 207)
        Me.txtAadhaarName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAadhaarName.MaxLength = 50
        Me.txtAadhaarName.Name = "txtAadhaarName"
        Me.txtAadhaarName.Size = New System.Drawing.Size(175, 23)
        Me.txtAadhaarName.TabIndex = 20
        Me.EmployeeIndexToolTip.SetToolTip(Me.txtAadhaarName, "Last Name ( Max. 50 characters)")
        Me.chkABRYEligible.AutoSize = True
        Me.chkABRYEligible.BackColor = System.Drawing.Color.Transparent
        Me.chkABRYEligible.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkABRYEligible.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkABRYEligible.ForeColor = System.Drawing.Color.Red
        Me.chkABRYEligible.Location = New System.Drawing.Point(625, 364)
        Me.chkABRYEligible.Margin = New System.Windows.Forms.Padding(4)
        Me.chkABRYEligible.Name = "chkABRYEligible"
        Me.chkABRYEligible.Size = New System.Drawing.Size(125, 21)
        Me.chkABRYEligible.TabIndex = 259
        Me.chkABRYEligible.Text = "ABRY Eligible"
        Me.EmployeeIndexToolTip.SetToolTip(Me.chkABRYEligible, "Whether Eligible for ABRY (Aatmanirbhar Bharat Rozgar Yojana). PF will not be ded" &
        "ucted in this case.")
        Me.chkABRYEligible.UseVisualStyleBackColor = False
        Me.cboRotationPattern1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotationPattern1.DropDownWidth = 300
        Me.cboRotationPattern1.FormattingEnabled = True
        Me.cboRotationPattern1.Location = New System.Drawing.Point(868, 338)
        Me.cboRotationPattern1.Margin = New System.Windows.Forms.Padding(4)
        Me.cboRotationPattern1.Name = "cboRotationPattern1"
        Me.cboRotationPattern1.Size = New System.Drawing.Size(195, 24)
        Me.cboRotationPattern1.TabIndex = 36
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(631, 426)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 17)
        Me.Label24.TabIndex = 246
        Me.Label24.Text = "NoOfChild"
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(421, 450)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 17)
        Me.Label21.TabIndex = 244
        Me.Label21.Text = "Category"
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(421, 425)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 17)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Marital Status"
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.BackColor = System.Drawing.Color.Transparent
        Me.lblPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentType.ForeColor = System.Drawing.Color.Black
        Me.lblPaymentType.Location = New System.Drawing.Point(748, 368)
        Me.lblPaymentType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(99, 17)
        Me.lblPaymentType.TabIndex = 200
        Me.lblPaymentType.Text = "Payment Type"
        Me.lblWeeklyOff.AutoSize = True
        Me.lblWeeklyOff.BackColor = System.Drawing.Color.Transparent
        Me.lblWeeklyOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeeklyOff.ForeColor = System.Drawing.Color.Black
        Me.lblWeeklyOff.Location = New System.Drawing.Point(1067, 841)
        Me.lblWeeklyOff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWeeklyOff.Name = "lblWeeklyOff"
        Me.lblWeeklyOff.Size = New System.Drawing.Size(77, 17)
        Me.lblWeeklyOff.TabIndex = 201
        Me.lblWeeklyOff.Text = "Weekly Off"
        Me.lblWeeklyOff.Visible = False
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.ContextMenuStrip = Me.mnuAssesseeList
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.PictureBox34)
        Me.GroupBox2.Controls.Add(Me.PictureBox18)
        Me.GroupBox2.Controls.Add(Me.PictureBox14)
        Me.GroupBox2.Controls.Add(Me.PictureBox12)
        Me.GroupBox2.Controls.Add(Me.PictureBox10)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.lstAssesseeDisplay)
        Me.GroupBox2.Controls.Add(Me.butUpdateAllEmployeeInformation)
        Me.GroupBox2.Controls.Add(Me.picEmployeeCount)
        Me.GroupBox2.Controls.Add(Me.lblWorkStatus)
        Me.GroupBox2.Controls.Add(Me.cboAssignWorkStatus)
        Me.GroupBox2.Controls.Add(Me.picEmployee)
        Me.GroupBox2.Controls.Add(Me.picDeductee)
        Me.GroupBox2.Controls.Add(Me.lblLastEmployeeAdded)
        Me.GroupBox2.Controls.Add(Me.picOrganisation)
        Me.GroupBox2.Controls.Add(Me.cboCompanyList)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboFliterOn)
        Me.GroupBox2.Controls.Add(Me.cboFlterCondition)
        Me.GroupBox2.Controls.Add(Me.cboSearchBranch)
        Me.GroupBox2.Controls.Add(Me.lblEmployeeCount)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 20)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(416, 806)
        Me.GroupBox2.TabIndex = 239
        Me.GroupBox2.TabStop = False
        Me.GroupBox4.Controls.Add(Me.txtSearch)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.cboSearchBy)
        Me.GroupBox4.Controls.Add(Me.cmdFind)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 551)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(384, 80)
        Me.GroupBox4.TabIndex = 264
        Me.GroupBox4.TabStop = False
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(5, 16)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 17)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Search"
        Me.lstAssesseeDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAssesseeDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAssesseeDisplay.HideSelection = False
        Me.lstAssesseeDisplay.Location = New System.Drawing.Point(8, 118)
        Me.lstAssesseeDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.lstAssesseeDisplay.MultiSelect = False
        Me.lstAssesseeDisplay.Name = "lstAssesseeDisplay"
        Me.lstAssesseeDisplay.Size = New System.Drawing.Size(367, 395)
        Me.lstAssesseeDisplay.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstAssesseeDisplay.TabIndex = 254
        Me.lstAssesseeDisplay.UseCompatibleStateImageBehavior = False
        Me.picEmployee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEmployee.Location = New System.Drawing.Point(381, 219)
        Me.picEmployee.Margin = New System.Windows.Forms.Padding(4)
        Me.picEmployee.Name = "picEmployee"
        Me.picEmployee.Size = New System.Drawing.Size(29, 31)
        Me.picEmployee.TabIndex = 240
        Me.picEmployee.TabStop = False
        Me.lblEmployeeCount.BackColor = System.Drawing.Color.Honeydew
        Me.lblEmployeeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeCount.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblEmployeeCount.Location = New System.Drawing.Point(37, 524)
        Me.lblEmployeeCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmployeeCount.Name = "lblEmployeeCount"
        Me.lblEmployeeCount.Size = New System.Drawing.Size(337, 26)
        Me.lblEmployeeCount.TabIndex = 252
        Me.lblEmployeeCount.Text = "10 Employee(s)"
        Me.lblEmployeeCount.Visible = False
        Me.pnlWeeklyOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWeeklyOff.Controls.Add(Me.grpCopyCriteria)
        Me.pnlWeeklyOff.Controls.Add(Me.GroupBox5)
        Me.pnlWeeklyOff.Controls.Add(Me.btnCopyWeeklyOff)
        Me.pnlWeeklyOff.Controls.Add(Me.btnWeeklyOffClose)
        Me.pnlWeeklyOff.Controls.Add(Me.btnSaveWeeklyOff)
        Me.pnlWeeklyOff.Controls.Add(Me.lblWeeklyOffDefinition)
        Me.pnlWeeklyOff.Location = New System.Drawing.Point(547, 828)
        Me.pnlWeeklyOff.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlWeeklyOff.Name = "pnlWeeklyOff"
        Me.pnlWeeklyOff.Size = New System.Drawing.Size(31, 45)
        Me.pnlWeeklyOff.TabIndex = 240
        Me.pnlWeeklyOff.Visible = False
        Me.grpCopyCriteria.BackColor = System.Drawing.Color.Transparent
        Me.grpCopyCriteria.Controls.Add(Me.btnExitCopyWeeklyOff)
        Me.grpCopyCriteria.Controls.Add(Me.btnSaveCopyLeave)
        Me.grpCopyCriteria.Controls.Add(Me.sprCopyCriteria)
        Me.grpCopyCriteria.Controls.Add(Me.sprCopyEmpList)
        Me.grpCopyCriteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCopyCriteria.Location = New System.Drawing.Point(108, 6)
        Me.grpCopyCriteria.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCopyCriteria.Name = "grpCopyCriteria"
        Me.grpCopyCriteria.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCopyCriteria.Size = New System.Drawing.Size(629, 533)
        Me.grpCopyCriteria.TabIndex = 238
        Me.grpCopyCriteria.TabStop = False
        Me.grpCopyCriteria.Text = "Copy Weekly Off(s) Pattern to selected Employee(s)."
        Me.grpCopyCriteria.Visible = False
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.sprWeeklyOffDates)
        Me.GroupBox5.Controls.Add(Me.txtMonthlyNote)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtYear)
    End Sub
End Class
