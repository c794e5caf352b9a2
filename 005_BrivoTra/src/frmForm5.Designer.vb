<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm5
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFiilFromSave = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFY = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPeriod = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEstName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEmployerCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEstAdd1 = New System.Windows.Forms.TextBox
        Me.txtEstAdd2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBrOffice = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEmployerShare = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEmpShare = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTotalContr = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTotalAmtPaid = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtEmployerName = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtEmployerAdd1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtEmployerResAdd = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.mskDate = New System.Windows.Forms.MaskedTextBox
        Me.SprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.SprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprInsured = New FarPoint.Win.Spread.FpSpread()
        Me.SprInsured_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.SprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprInsured, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprInsured_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFiilFromSave)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 71)
        Me.Panel1.TabIndex = 16
        '
        'lblFiilFromSave
        '
        Me.lblFiilFromSave.AutoSize = True
        Me.lblFiilFromSave.BackColor = System.Drawing.Color.Transparent
        Me.lblFiilFromSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiilFromSave.ForeColor = System.Drawing.Color.Red
        Me.lblFiilFromSave.Location = New System.Drawing.Point(434, 52)
        Me.lblFiilFromSave.Name = "lblFiilFromSave"
        Me.lblFiilFromSave.Size = New System.Drawing.Size(139, 13)
        Me.lblFiilFromSave.TabIndex = 42
        Me.lblFiilFromSave.Text = "Filled From Saved Data"
        Me.lblFiilFromSave.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(367, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "[Return of Contributions - ESIC]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(442, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FORM NO. 5"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(687, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 23)
        Me.btnSave.TabIndex = 200
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(744, 42)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(64, 23)
        Me.btnPreview.TabIndex = 201
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(810, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 23)
        Me.btnPrint.TabIndex = 202
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(867, 42)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 23)
        Me.btnDelete.TabIndex = 203
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(924, 42)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 23)
        Me.btnClose.TabIndex = 204
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.cboPeriod)
        Me.Panel2.Controls.Add(Me.txtEstName)
        Me.Panel2.Controls.Add(Me.txtEmployerCode)
        Me.Panel2.Controls.Add(Me.txtEstAdd1)
        Me.Panel2.Controls.Add(Me.txtEstAdd2)
        Me.Panel2.Controls.Add(Me.txtBrOffice)
        Me.Panel2.Controls.Add(Me.txtEmployerShare)
        Me.Panel2.Controls.Add(Me.txtEmpShare)
        Me.Panel2.Controls.Add(Me.txtTotalContr)
        Me.Panel2.Controls.Add(Me.txtTotalAmtPaid)
        Me.Panel2.Controls.Add(Me.txtEmployerName)
        Me.Panel2.Controls.Add(Me.txtDesignation)
        Me.Panel2.Controls.Add(Me.txtEmployerAdd1)
        Me.Panel2.Controls.Add(Me.txtEmployerResAdd)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.SprChallan)
        Me.Panel2.Controls.Add(Me.SprInsured)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 708)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 18)
        Me.Label4.Text = "F.Y."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(495, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 18)
        Me.Label5.Text = "Contribution period"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 18)
        Me.Label6.Text = "Name of the establishment"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(495, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 18)
        Me.Label7.Text = "Employer's code No."
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 18)
        Me.Label8.Text = "Address"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(205, 18)
        Me.Label9.Text = "Branch office"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(495, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(205, 18)
        Me.Label10.Text = "Employer's share Rs."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 18)
        Me.Label11.Text = "Employees' share Rs."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(495, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 18)
        Me.Label12.Text = "Total contribution Rs."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 18)
        Me.Label13.Text = "Total amount paid Rs."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(495, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(205, 18)
        Me.Label14.Text = "Name of employer (signatory)"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(205, 18)
        Me.Label15.Text = "Designation"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(495, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(205, 18)
        Me.Label16.Text = "Office address"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 206)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(205, 18)
        Me.Label17.Text = "Residential address"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(495, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(205, 18)
        Me.Label18.Text = "Place"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 233)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 18)
        Me.Label19.Text = "Date"
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.Location = New System.Drawing.Point(225, 15)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(250, 21)
        Me.cboFY.TabIndex = 1
        '
        'cboPeriod
        '
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.Items.AddRange(New Object() {"April - September", "October - March"})
        Me.cboPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPeriod.Location = New System.Drawing.Point(705, 15)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(250, 21)
        Me.cboPeriod.TabIndex = 2
        '
        'txtEstName
        '
        Me.txtEstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstName.Location = New System.Drawing.Point(225, 42)
        Me.txtEstName.Name = "txtEstName"
        Me.txtEstName.Size = New System.Drawing.Size(250, 21)
        Me.txtEstName.TabIndex = 3
        '
        'txtEmployerCode
        '
        Me.txtEmployerCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerCode.Location = New System.Drawing.Point(705, 42)
        Me.txtEmployerCode.Name = "txtEmployerCode"
        Me.txtEmployerCode.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerCode.TabIndex = 4
        '
        'txtEstAdd1
        '
        Me.txtEstAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstAdd1.Location = New System.Drawing.Point(225, 69)
        Me.txtEstAdd1.Name = "txtEstAdd1"
        Me.txtEstAdd1.Size = New System.Drawing.Size(250, 21)
        Me.txtEstAdd1.TabIndex = 5
        '
        'txtEstAdd2
        '
        Me.txtEstAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstAdd2.Location = New System.Drawing.Point(705, 69)
        Me.txtEstAdd2.Name = "txtEstAdd2"
        Me.txtEstAdd2.Size = New System.Drawing.Size(250, 21)
        Me.txtEstAdd2.TabIndex = 6
        '
        'txtBrOffice
        '
        Me.txtBrOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBrOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBrOffice.Location = New System.Drawing.Point(225, 96)
        Me.txtBrOffice.Name = "txtBrOffice"
        Me.txtBrOffice.Size = New System.Drawing.Size(250, 21)
        Me.txtBrOffice.TabIndex = 7
        '
        'txtEmployerShare
        '
        Me.txtEmployerShare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerShare.Location = New System.Drawing.Point(705, 96)
        Me.txtEmployerShare.Name = "txtEmployerShare"
        Me.txtEmployerShare.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerShare.TabIndex = 8
        '
        'txtEmpShare
        '
        Me.txtEmpShare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpShare.ReadOnly = True
        Me.txtEmpShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpShare.Location = New System.Drawing.Point(225, 123)
        Me.txtEmpShare.Name = "txtEmpShare"
        Me.txtEmpShare.Size = New System.Drawing.Size(250, 21)
        Me.txtEmpShare.TabIndex = 9
        '
        'txtTotalContr
        '
        Me.txtTotalContr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalContr.ReadOnly = True
        Me.txtTotalContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalContr.Location = New System.Drawing.Point(705, 123)
        Me.txtTotalContr.Name = "txtTotalContr"
        Me.txtTotalContr.Size = New System.Drawing.Size(250, 21)
        Me.txtTotalContr.TabIndex = 10
        '
        'txtTotalAmtPaid
        '
        Me.txtTotalAmtPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAmtPaid.ReadOnly = True
        Me.txtTotalAmtPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmtPaid.Location = New System.Drawing.Point(225, 150)
        Me.txtTotalAmtPaid.Name = "txtTotalAmtPaid"
        Me.txtTotalAmtPaid.Size = New System.Drawing.Size(250, 21)
        Me.txtTotalAmtPaid.TabIndex = 11
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(705, 150)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerName.TabIndex = 12
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(225, 177)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(250, 21)
        Me.txtDesignation.TabIndex = 13
        '
        'txtEmployerAdd1
        '
        Me.txtEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd1.Location = New System.Drawing.Point(705, 177)
        Me.txtEmployerAdd1.Name = "txtEmployerAdd1"
        Me.txtEmployerAdd1.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAdd1.TabIndex = 14
        '
        'txtEmployerResAdd
        '
        Me.txtEmployerResAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerResAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerResAdd.Location = New System.Drawing.Point(225, 204)
        Me.txtEmployerResAdd.Name = "txtEmployerResAdd"
        Me.txtEmployerResAdd.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerResAdd.TabIndex = 15
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(705, 204)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(250, 21)
        Me.txtPlace.TabIndex = 16
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(225, 231)
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(250, 21)
        Me.mskDate.TabIndex = 17
        '
        'SprChallan
        '
        Me.SprChallan.About = "3.0.2004.2005"
        Me.SprChallan.AccessibleDescription = "SprChallan, Sheet1, Row 0, Column 0, "
        Me.SprChallan.BackColor = System.Drawing.Color.Transparent
        Me.SprChallan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprChallan.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprChallan.Location = New System.Drawing.Point(15, 268)
        Me.SprChallan.Name = "SprChallan"
        Me.SprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprChallan_Sheet1})
        Me.SprChallan.Size = New System.Drawing.Size(960, 160)
        Me.SprChallan.TabIndex = 150
        '
        'SprChallan_Sheet1
        '
        Me.SprChallan_Sheet1.Reset()
        Me.SprChallan_Sheet1.SheetName = "Sheet1"
        Me.SprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprChallan_Sheet1.ColumnCount = 4
        Me.SprChallan_Sheet1.RowCount = 6
        Me.SprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.SprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan date"
        Me.SprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Rs."
        Me.SprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name of the bank"
        Me.SprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprChallan_Sheet1.Columns.Get(0).Width = 120.0!
        Me.SprChallan_Sheet1.Columns.Get(1).Width = 150.0!
        Me.SprChallan_Sheet1.Columns.Get(2).Width = 150.0!
        Me.SprChallan_Sheet1.Columns.Get(3).Width = 300.0!
        '
        'SprInsured
        '
        Me.SprInsured.About = "3.0.2004.2005"
        Me.SprInsured.AccessibleDescription = "SprInsured, Sheet1, Row 0, Column 0, "
        Me.SprInsured.BackColor = System.Drawing.Color.Transparent
        Me.SprInsured.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprInsured.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprInsured.Location = New System.Drawing.Point(15, 438)
        Me.SprInsured.Name = "SprInsured"
        Me.SprInsured.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprInsured_Sheet1})
        Me.SprInsured.Size = New System.Drawing.Size(960, 250)
        Me.SprInsured.TabIndex = 150
        '
        'SprInsured_Sheet1
        '
        Me.SprInsured_Sheet1.Reset()
        Me.SprInsured_Sheet1.SheetName = "Sheet1"
        Me.SprInsured_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprInsured_Sheet1.ColumnCount = 8
        Me.SprInsured_Sheet1.RowCount = 10
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Insurance No."
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name of insured person"
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "No. of days wages paid"
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total wages paid Rs."
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Employee's contribution Rs."
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Daily average wages Rs."
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Whether still continues working (Y/N)"
        Me.SprInsured_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Remarks"
        Me.SprInsured_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprInsured_Sheet1.Columns.Get(0).Width = 120.0!
        Me.SprInsured_Sheet1.Columns.Get(1).Width = 220.0!
        Me.SprInsured_Sheet1.Columns.Get(2).Width = 90.0!
        Me.SprInsured_Sheet1.Columns.Get(3).Width = 110.0!
        Me.SprInsured_Sheet1.Columns.Get(4).Width = 110.0!
        Me.SprInsured_Sheet1.Columns.Get(5).Width = 100.0!
        Me.SprInsured_Sheet1.Columns.Get(6).Width = 90.0!
        Me.SprInsured_Sheet1.Columns.Get(7).Width = 100.0!
        '
        'frmForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 779)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmForm5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ESIC Form No. 5"
        CType(Me.SprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprInsured, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprInsured_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFiilFromSave As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEstName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEstAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBrOffice As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerShare As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmpShare As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTotalContr As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmtPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerResAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SprChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprChallan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprInsured As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprInsured_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
