<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm5AndhraPradesh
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
        Me.cboMonths = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEmployerName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEmployerAdd1 = New System.Windows.Forms.TextBox
        Me.txtEmployerAdd2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMonthEnding = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCertNo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCircleNo = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTotAmt = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtInterest = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtGrandTot = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtChkNo = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.mskDated = New System.Windows.Forms.MaskedTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtEmployerName1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.mskDate = New System.Windows.Forms.MaskedTextBox
        Me.labReadOnly = New System.Windows.Forms.Label
        Me.SprPFTax = New FarPoint.Win.Spread.FpSpread()
        Me.SprPFTax_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.SprPFTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprPFTax_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Text = "[Return of Tax Payable by Employer - Andhra Pradesh]"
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
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.cboFY)
        Me.Panel2.Controls.Add(Me.cboMonths)
        Me.Panel2.Controls.Add(Me.cboBranch)
        Me.Panel2.Controls.Add(Me.txtEmployerName)
        Me.Panel2.Controls.Add(Me.txtEmployerAdd1)
        Me.Panel2.Controls.Add(Me.txtEmployerAdd2)
        Me.Panel2.Controls.Add(Me.txtMonthEnding)
        Me.Panel2.Controls.Add(Me.txtCertNo)
        Me.Panel2.Controls.Add(Me.txtCircleNo)
        Me.Panel2.Controls.Add(Me.txtTotAmt)
        Me.Panel2.Controls.Add(Me.txtInterest)
        Me.Panel2.Controls.Add(Me.txtGrandTot)
        Me.Panel2.Controls.Add(Me.txtChkNo)
        Me.Panel2.Controls.Add(Me.mskDated)
        Me.Panel2.Controls.Add(Me.txtBankName)
        Me.Panel2.Controls.Add(Me.txtEmployerName1)
        Me.Panel2.Controls.Add(Me.txtStatus)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.labReadOnly)
        Me.Panel2.Controls.Add(Me.SprPFTax)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 532)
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
        Me.Label5.Text = "Month"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 18)
        Me.Label6.Text = "Branch"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(495, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 18)
        Me.Label7.Text = "1) Name of Employer"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 18)
        Me.Label8.Text = "2) Address"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(205, 18)
        Me.Label9.Text = "3) Return for the month ending on"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(495, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(205, 18)
        Me.Label10.Text = "4) Certificate No."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 18)
        Me.Label11.Text = "5) P.T.O. Circle No."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 352)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 18)
        Me.Label12.Text = "Total Rs."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(495, 352)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 18)
        Me.Label13.Text = "Add simple interest payable"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 379)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(205, 18)
        Me.Label14.Text = "Grand Total Rs."
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(495, 379)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(205, 18)
        Me.Label15.Text = "Amount Paid Under Challan No./Cheque No."
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 406)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(205, 18)
        Me.Label16.Text = "Dated"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(495, 406)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(205, 18)
        Me.Label17.Text = "Name of Bank"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 433)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(205, 18)
        Me.Label18.Text = "I, shri"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(495, 433)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 18)
        Me.Label19.Text = "Status"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 460)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(205, 18)
        Me.Label20.Text = "Place"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(495, 460)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(205, 18)
        Me.Label21.Text = "Date"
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
        'cboMonths
        '
        Me.cboMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonths.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonths.Location = New System.Drawing.Point(705, 15)
        Me.cboMonths.Name = "cboMonths"
        Me.cboMonths.Size = New System.Drawing.Size(250, 21)
        Me.cboMonths.TabIndex = 2
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.Location = New System.Drawing.Point(225, 42)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(250, 21)
        Me.cboBranch.TabIndex = 3
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(705, 42)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerName.TabIndex = 4
        '
        'txtEmployerAdd1
        '
        Me.txtEmployerAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd1.Location = New System.Drawing.Point(225, 69)
        Me.txtEmployerAdd1.Name = "txtEmployerAdd1"
        Me.txtEmployerAdd1.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAdd1.TabIndex = 5
        '
        'txtEmployerAdd2
        '
        Me.txtEmployerAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAdd2.Location = New System.Drawing.Point(705, 69)
        Me.txtEmployerAdd2.Name = "txtEmployerAdd2"
        Me.txtEmployerAdd2.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerAdd2.TabIndex = 6
        '
        'txtMonthEnding
        '
        Me.txtMonthEnding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonthEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonthEnding.Location = New System.Drawing.Point(225, 96)
        Me.txtMonthEnding.Name = "txtMonthEnding"
        Me.txtMonthEnding.Size = New System.Drawing.Size(250, 21)
        Me.txtMonthEnding.TabIndex = 7
        '
        'txtCertNo
        '
        Me.txtCertNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertNo.Location = New System.Drawing.Point(705, 96)
        Me.txtCertNo.Name = "txtCertNo"
        Me.txtCertNo.Size = New System.Drawing.Size(250, 21)
        Me.txtCertNo.TabIndex = 8
        '
        'txtCircleNo
        '
        Me.txtCircleNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCircleNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCircleNo.Location = New System.Drawing.Point(225, 123)
        Me.txtCircleNo.Name = "txtCircleNo"
        Me.txtCircleNo.Size = New System.Drawing.Size(250, 21)
        Me.txtCircleNo.TabIndex = 9
        '
        'txtTotAmt
        '
        Me.txtTotAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotAmt.Location = New System.Drawing.Point(225, 350)
        Me.txtTotAmt.Name = "txtTotAmt"
        Me.txtTotAmt.Size = New System.Drawing.Size(250, 21)
        Me.txtTotAmt.TabIndex = 10
        '
        'txtInterest
        '
        Me.txtInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest.Location = New System.Drawing.Point(705, 350)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(250, 21)
        Me.txtInterest.TabIndex = 11
        '
        'txtGrandTot
        '
        Me.txtGrandTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrandTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrandTot.Location = New System.Drawing.Point(225, 377)
        Me.txtGrandTot.Name = "txtGrandTot"
        Me.txtGrandTot.Size = New System.Drawing.Size(250, 21)
        Me.txtGrandTot.TabIndex = 12
        '
        'txtChkNo
        '
        Me.txtChkNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChkNo.Location = New System.Drawing.Point(705, 377)
        Me.txtChkNo.Name = "txtChkNo"
        Me.txtChkNo.Size = New System.Drawing.Size(250, 21)
        Me.txtChkNo.TabIndex = 13
        '
        'mskDated
        '
        Me.mskDated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDated.Mask = "00/00/0000"
        Me.mskDated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDated.Location = New System.Drawing.Point(225, 404)
        Me.mskDated.Name = "mskDated"
        Me.mskDated.Size = New System.Drawing.Size(250, 21)
        Me.mskDated.TabIndex = 14
        '
        'txtBankName
        '
        Me.txtBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.Location = New System.Drawing.Point(705, 404)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(250, 21)
        Me.txtBankName.TabIndex = 15
        '
        'txtEmployerName1
        '
        Me.txtEmployerName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName1.Location = New System.Drawing.Point(225, 431)
        Me.txtEmployerName1.Name = "txtEmployerName1"
        Me.txtEmployerName1.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployerName1.TabIndex = 16
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(705, 431)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(250, 21)
        Me.txtStatus.TabIndex = 17
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(225, 458)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(250, 21)
        Me.txtPlace.TabIndex = 18
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(705, 458)
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(250, 21)
        Me.mskDate.TabIndex = 19
        '
        'labReadOnly
        '
        Me.labReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.labReadOnly.ForeColor = System.Drawing.Color.Red
        Me.labReadOnly.Visible = False
        Me.labReadOnly.Text = "Filled From Computation"
        Me.labReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labReadOnly.Location = New System.Drawing.Point(800, 485)
        Me.labReadOnly.Name = "labReadOnly"
        Me.labReadOnly.Size = New System.Drawing.Size(160, 21)
        Me.labReadOnly.TabIndex = 20
        '
        'SprPFTax
        '
        Me.SprPFTax.About = "3.0.2004.2005"
        Me.SprPFTax.AccessibleDescription = "SprPFTax, Sheet1, Row 0, Column 0, "
        Me.SprPFTax.BackColor = System.Drawing.Color.Transparent
        Me.SprPFTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprPFTax.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprPFTax.Location = New System.Drawing.Point(15, 155)
        Me.SprPFTax.Name = "SprPFTax"
        Me.SprPFTax.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprPFTax_Sheet1})
        Me.SprPFTax.Size = New System.Drawing.Size(960, 185)
        Me.SprPFTax.TabIndex = 150
        '
        'SprPFTax_Sheet1
        '
        Me.SprPFTax_Sheet1.Reset()
        Me.SprPFTax_Sheet1.SheetName = "Sheet1"
        Me.SprPFTax_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprPFTax_Sheet1.ColumnCount = 5
        Me.SprPFTax_Sheet1.RowCount = 0
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Employees whose monthly salaries or wages or both are"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Number of Employees"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rate of Tax per month"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Cess"
        Me.SprPFTax_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Amount of Tax Deducted"
        Me.SprPFTax_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprPFTax_Sheet1.Columns.Get(0).Width = 330.0!
        Me.SprPFTax_Sheet1.Columns.Get(1).Width = 140.0!
        Me.SprPFTax_Sheet1.Columns.Get(2).Width = 140.0!
        Me.SprPFTax_Sheet1.Columns.Get(3).Width = 120.0!
        Me.SprPFTax_Sheet1.Columns.Get(4).Width = 160.0!
        '
        'frmForm5AndhraPradesh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 603)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmForm5AndhraPradesh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PT Return - Andhra Pradesh"
        CType(Me.SprPFTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprPFTax_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cboMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMonthEnding As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCertNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCircleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTotAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtGrandTot As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtChkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents mskDated As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents labReadOnly As System.Windows.Forms.Label
    Friend WithEvents SprPFTax As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprPFTax_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
