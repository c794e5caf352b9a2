<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm01AESIC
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
        Me.txtEstName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEmployarCode = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEstAdd1 = New System.Windows.Forms.TextBox
        Me.txtEstAdd2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEstPin = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEstPhoneNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtEstFaxNo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEstEmail = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEstState = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtEstDistrict = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEstTown = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtEstWard = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtEstPoliceStation = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtEstHudbastNo = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtAcntNo1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtBankBr1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtAcntNo2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtBankBr2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtAcntNo3 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtBankBr3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtPAN = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtCircle = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtWork = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtWorkNature = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.mskDate = New System.Windows.Forms.MaskedTextBox
        Me.SprProprietor = New FarPoint.Win.Spread.FpSpread()
        Me.SprProprietor_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprOffices = New FarPoint.Win.Spread.FpSpread()
        Me.SprOffices_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SprPower = New FarPoint.Win.Spread.FpSpread()
        Me.SprPower_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.SprProprietor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprProprietor_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprOffices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprOffices_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprPower_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Text = "[Annual Information of Factory / Establishment - ESIC]"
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
        Me.Label2.Text = "FORM NO. 01-A"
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
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtEstName)
        Me.Panel2.Controls.Add(Me.txtEmployarCode)
        Me.Panel2.Controls.Add(Me.txtEstAdd1)
        Me.Panel2.Controls.Add(Me.txtEstAdd2)
        Me.Panel2.Controls.Add(Me.txtEstPin)
        Me.Panel2.Controls.Add(Me.txtEstPhoneNo)
        Me.Panel2.Controls.Add(Me.txtEstFaxNo)
        Me.Panel2.Controls.Add(Me.txtEstEmail)
        Me.Panel2.Controls.Add(Me.txtEstState)
        Me.Panel2.Controls.Add(Me.txtEstDistrict)
        Me.Panel2.Controls.Add(Me.txtEstTown)
        Me.Panel2.Controls.Add(Me.txtEstWard)
        Me.Panel2.Controls.Add(Me.txtEstPoliceStation)
        Me.Panel2.Controls.Add(Me.txtEstHudbastNo)
        Me.Panel2.Controls.Add(Me.txtAcntNo1)
        Me.Panel2.Controls.Add(Me.txtBankBr1)
        Me.Panel2.Controls.Add(Me.txtAcntNo2)
        Me.Panel2.Controls.Add(Me.txtBankBr2)
        Me.Panel2.Controls.Add(Me.txtAcntNo3)
        Me.Panel2.Controls.Add(Me.txtBankBr3)
        Me.Panel2.Controls.Add(Me.txtPAN)
        Me.Panel2.Controls.Add(Me.txtCircle)
        Me.Panel2.Controls.Add(Me.txtWork)
        Me.Panel2.Controls.Add(Me.txtWorkNature)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.txtDesignation)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.SprProprietor)
        Me.Panel2.Controls.Add(Me.SprOffices)
        Me.Panel2.Controls.Add(Me.SprPower)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 653)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 18)
        Me.Label4.Text = "Name of factory / establishment"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(495, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 18)
        Me.Label5.Text = "Employer's code No."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 18)
        Me.Label6.Text = "Address"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 18)
        Me.Label7.Text = "PIN"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(495, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 18)
        Me.Label8.Text = "Phone No."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(205, 18)
        Me.Label9.Text = "Fax No."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(495, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(205, 18)
        Me.Label10.Text = "E-mail"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 18)
        Me.Label11.Text = "State"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(495, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 18)
        Me.Label12.Text = "District"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 18)
        Me.Label13.Text = "Town / village"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(495, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(205, 18)
        Me.Label14.Text = "Ward"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(205, 18)
        Me.Label15.Text = "Police station"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(495, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(205, 18)
        Me.Label16.Text = "Hudbast No."
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 206)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(205, 18)
        Me.Label17.Text = "Bank account No. 1"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(495, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(205, 18)
        Me.Label18.Text = "Bank and branch 1"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 233)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 18)
        Me.Label19.Text = "Bank account No. 2"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(495, 233)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(205, 18)
        Me.Label20.Text = "Bank and branch 2"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 260)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(205, 18)
        Me.Label21.Text = "Bank account No. 3"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(495, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(205, 18)
        Me.Label22.Text = "Bank and branch 3"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 287)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(205, 18)
        Me.Label23.Text = "PAN"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(495, 287)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(205, 18)
        Me.Label24.Text = "Income-tax circle"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(15, 314)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(205, 18)
        Me.Label25.Text = "Work carried on"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(495, 314)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(205, 18)
        Me.Label26.Text = "Nature of work"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 341)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(205, 18)
        Me.Label27.Text = "Name of signatory"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(495, 341)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(205, 18)
        Me.Label28.Text = "Designation"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(15, 368)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(205, 18)
        Me.Label29.Text = "Place"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(495, 368)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(205, 18)
        Me.Label30.Text = "Date"
        '
        'txtEstName
        '
        Me.txtEstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstName.Location = New System.Drawing.Point(225, 15)
        Me.txtEstName.Name = "txtEstName"
        Me.txtEstName.Size = New System.Drawing.Size(250, 21)
        Me.txtEstName.TabIndex = 1
        '
        'txtEmployarCode
        '
        Me.txtEmployarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployarCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployarCode.Location = New System.Drawing.Point(705, 15)
        Me.txtEmployarCode.Name = "txtEmployarCode"
        Me.txtEmployarCode.Size = New System.Drawing.Size(250, 21)
        Me.txtEmployarCode.TabIndex = 2
        '
        'txtEstAdd1
        '
        Me.txtEstAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstAdd1.Location = New System.Drawing.Point(225, 42)
        Me.txtEstAdd1.Name = "txtEstAdd1"
        Me.txtEstAdd1.Size = New System.Drawing.Size(250, 21)
        Me.txtEstAdd1.TabIndex = 3
        '
        'txtEstAdd2
        '
        Me.txtEstAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstAdd2.Location = New System.Drawing.Point(705, 42)
        Me.txtEstAdd2.Name = "txtEstAdd2"
        Me.txtEstAdd2.Size = New System.Drawing.Size(250, 21)
        Me.txtEstAdd2.TabIndex = 4
        '
        'txtEstPin
        '
        Me.txtEstPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstPin.Location = New System.Drawing.Point(225, 69)
        Me.txtEstPin.Name = "txtEstPin"
        Me.txtEstPin.Size = New System.Drawing.Size(250, 21)
        Me.txtEstPin.TabIndex = 5
        '
        'txtEstPhoneNo
        '
        Me.txtEstPhoneNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstPhoneNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstPhoneNo.Location = New System.Drawing.Point(705, 69)
        Me.txtEstPhoneNo.Name = "txtEstPhoneNo"
        Me.txtEstPhoneNo.Size = New System.Drawing.Size(250, 21)
        Me.txtEstPhoneNo.TabIndex = 6
        '
        'txtEstFaxNo
        '
        Me.txtEstFaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstFaxNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstFaxNo.Location = New System.Drawing.Point(225, 96)
        Me.txtEstFaxNo.Name = "txtEstFaxNo"
        Me.txtEstFaxNo.Size = New System.Drawing.Size(250, 21)
        Me.txtEstFaxNo.TabIndex = 7
        '
        'txtEstEmail
        '
        Me.txtEstEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstEmail.Location = New System.Drawing.Point(705, 96)
        Me.txtEstEmail.Name = "txtEstEmail"
        Me.txtEstEmail.Size = New System.Drawing.Size(250, 21)
        Me.txtEstEmail.TabIndex = 8
        '
        'txtEstState
        '
        Me.txtEstState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstState.Location = New System.Drawing.Point(225, 123)
        Me.txtEstState.Name = "txtEstState"
        Me.txtEstState.Size = New System.Drawing.Size(250, 21)
        Me.txtEstState.TabIndex = 9
        '
        'txtEstDistrict
        '
        Me.txtEstDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstDistrict.Location = New System.Drawing.Point(705, 123)
        Me.txtEstDistrict.Name = "txtEstDistrict"
        Me.txtEstDistrict.Size = New System.Drawing.Size(250, 21)
        Me.txtEstDistrict.TabIndex = 10
        '
        'txtEstTown
        '
        Me.txtEstTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstTown.Location = New System.Drawing.Point(225, 150)
        Me.txtEstTown.Name = "txtEstTown"
        Me.txtEstTown.Size = New System.Drawing.Size(250, 21)
        Me.txtEstTown.TabIndex = 11
        '
        'txtEstWard
        '
        Me.txtEstWard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstWard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstWard.Location = New System.Drawing.Point(705, 150)
        Me.txtEstWard.Name = "txtEstWard"
        Me.txtEstWard.Size = New System.Drawing.Size(250, 21)
        Me.txtEstWard.TabIndex = 12
        '
        'txtEstPoliceStation
        '
        Me.txtEstPoliceStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstPoliceStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstPoliceStation.Location = New System.Drawing.Point(225, 177)
        Me.txtEstPoliceStation.Name = "txtEstPoliceStation"
        Me.txtEstPoliceStation.Size = New System.Drawing.Size(250, 21)
        Me.txtEstPoliceStation.TabIndex = 13
        '
        'txtEstHudbastNo
        '
        Me.txtEstHudbastNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstHudbastNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstHudbastNo.Location = New System.Drawing.Point(705, 177)
        Me.txtEstHudbastNo.Name = "txtEstHudbastNo"
        Me.txtEstHudbastNo.Size = New System.Drawing.Size(250, 21)
        Me.txtEstHudbastNo.TabIndex = 14
        '
        'txtAcntNo1
        '
        Me.txtAcntNo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcntNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcntNo1.Location = New System.Drawing.Point(225, 204)
        Me.txtAcntNo1.Name = "txtAcntNo1"
        Me.txtAcntNo1.Size = New System.Drawing.Size(250, 21)
        Me.txtAcntNo1.TabIndex = 15
        '
        'txtBankBr1
        '
        Me.txtBankBr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankBr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankBr1.Location = New System.Drawing.Point(705, 204)
        Me.txtBankBr1.Name = "txtBankBr1"
        Me.txtBankBr1.Size = New System.Drawing.Size(250, 21)
        Me.txtBankBr1.TabIndex = 16
        '
        'txtAcntNo2
        '
        Me.txtAcntNo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcntNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcntNo2.Location = New System.Drawing.Point(225, 231)
        Me.txtAcntNo2.Name = "txtAcntNo2"
        Me.txtAcntNo2.Size = New System.Drawing.Size(250, 21)
        Me.txtAcntNo2.TabIndex = 17
        '
        'txtBankBr2
        '
        Me.txtBankBr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankBr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankBr2.Location = New System.Drawing.Point(705, 231)
        Me.txtBankBr2.Name = "txtBankBr2"
        Me.txtBankBr2.Size = New System.Drawing.Size(250, 21)
        Me.txtBankBr2.TabIndex = 18
        '
        'txtAcntNo3
        '
        Me.txtAcntNo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcntNo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcntNo3.Location = New System.Drawing.Point(225, 258)
        Me.txtAcntNo3.Name = "txtAcntNo3"
        Me.txtAcntNo3.Size = New System.Drawing.Size(250, 21)
        Me.txtAcntNo3.TabIndex = 19
        '
        'txtBankBr3
        '
        Me.txtBankBr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankBr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankBr3.Location = New System.Drawing.Point(705, 258)
        Me.txtBankBr3.Name = "txtBankBr3"
        Me.txtBankBr3.Size = New System.Drawing.Size(250, 21)
        Me.txtBankBr3.TabIndex = 20
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(225, 285)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(250, 21)
        Me.txtPAN.TabIndex = 21
        '
        'txtCircle
        '
        Me.txtCircle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCircle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCircle.Location = New System.Drawing.Point(705, 285)
        Me.txtCircle.Name = "txtCircle"
        Me.txtCircle.Size = New System.Drawing.Size(250, 21)
        Me.txtCircle.TabIndex = 22
        '
        'txtWork
        '
        Me.txtWork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWork.Location = New System.Drawing.Point(225, 312)
        Me.txtWork.Name = "txtWork"
        Me.txtWork.Size = New System.Drawing.Size(250, 21)
        Me.txtWork.TabIndex = 23
        '
        'txtWorkNature
        '
        Me.txtWorkNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorkNature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkNature.Location = New System.Drawing.Point(705, 312)
        Me.txtWorkNature.Name = "txtWorkNature"
        Me.txtWorkNature.Size = New System.Drawing.Size(250, 21)
        Me.txtWorkNature.TabIndex = 24
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(225, 339)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(250, 21)
        Me.txtName.TabIndex = 25
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(705, 339)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(250, 21)
        Me.txtDesignation.TabIndex = 26
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(225, 366)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(250, 21)
        Me.txtPlace.TabIndex = 27
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Mask = "00/00/0000"
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(705, 366)
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(250, 21)
        Me.mskDate.TabIndex = 28
        '
        'SprProprietor
        '
        Me.SprProprietor.About = "3.0.2004.2005"
        Me.SprProprietor.AccessibleDescription = "SprProprietor, Sheet1, Row 0, Column 0, "
        Me.SprProprietor.BackColor = System.Drawing.Color.Transparent
        Me.SprProprietor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprProprietor.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprProprietor.Location = New System.Drawing.Point(15, 403)
        Me.SprProprietor.Name = "SprProprietor"
        Me.SprProprietor.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprProprietor_Sheet1})
        Me.SprProprietor.Size = New System.Drawing.Size(470, 110)
        Me.SprProprietor.TabIndex = 150
        '
        'SprProprietor_Sheet1
        '
        Me.SprProprietor_Sheet1.Reset()
        Me.SprProprietor_Sheet1.SheetName = "Sheet1"
        Me.SprProprietor_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprProprietor_Sheet1.ColumnCount = 3
        Me.SprProprietor_Sheet1.RowCount = 3
        Me.SprProprietor_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name of proprietor / partner / director"
        Me.SprProprietor_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Designation"
        Me.SprProprietor_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Address"
        Me.SprProprietor_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprProprietor_Sheet1.Columns.Get(0).Width = 170.0!
        Me.SprProprietor_Sheet1.Columns.Get(1).Width = 100.0!
        Me.SprProprietor_Sheet1.Columns.Get(2).Width = 160.0!
        '
        'SprOffices
        '
        Me.SprOffices.About = "3.0.2004.2005"
        Me.SprOffices.AccessibleDescription = "SprOffices, Sheet1, Row 0, Column 0, "
        Me.SprOffices.BackColor = System.Drawing.Color.Transparent
        Me.SprOffices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprOffices.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprOffices.Location = New System.Drawing.Point(505, 403)
        Me.SprOffices.Name = "SprOffices"
        Me.SprOffices.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprOffices_Sheet1})
        Me.SprOffices.Size = New System.Drawing.Size(470, 110)
        Me.SprOffices.TabIndex = 150
        '
        'SprOffices_Sheet1
        '
        Me.SprOffices_Sheet1.Reset()
        Me.SprOffices_Sheet1.SheetName = "Sheet1"
        Me.SprOffices_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprOffices_Sheet1.ColumnCount = 5
        Me.SprOffices_Sheet1.RowCount = 3
        Me.SprOffices_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Address of other office / branch"
        Me.SprOffices_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of employees"
        Me.SprOffices_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Phone No."
        Me.SprOffices_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Work"
        Me.SprOffices_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Person responsible"
        Me.SprOffices_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprOffices_Sheet1.Columns.Get(0).Width = 140.0!
        Me.SprOffices_Sheet1.Columns.Get(1).Width = 70.0!
        Me.SprOffices_Sheet1.Columns.Get(2).Width = 80.0!
        Me.SprOffices_Sheet1.Columns.Get(3).Width = 80.0!
        Me.SprOffices_Sheet1.Columns.Get(4).Width = 90.0!
        '
        'SprPower
        '
        Me.SprPower.About = "3.0.2004.2005"
        Me.SprPower.AccessibleDescription = "SprPower, Sheet1, Row 0, Column 0, "
        Me.SprPower.BackColor = System.Drawing.Color.Transparent
        Me.SprPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SprPower.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprPower.Location = New System.Drawing.Point(15, 523)
        Me.SprPower.Name = "SprPower"
        Me.SprPower.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprPower_Sheet1})
        Me.SprPower.Size = New System.Drawing.Size(960, 110)
        Me.SprPower.TabIndex = 150
        '
        'SprPower_Sheet1
        '
        Me.SprPower_Sheet1.Reset()
        Me.SprPower_Sheet1.SheetName = "Sheet1"
        Me.SprPower_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprPower_Sheet1.ColumnCount = 4
        Me.SprPower_Sheet1.RowCount = 3
        Me.SprPower_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Power connection"
        Me.SprPower_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Connection No."
        Me.SprPower_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Connected load"
        Me.SprPower_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Issuing authority"
        Me.SprPower_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.SprPower_Sheet1.Columns.Get(0).Width = 220.0!
        Me.SprPower_Sheet1.Columns.Get(1).Width = 200.0!
        Me.SprPower_Sheet1.Columns.Get(2).Width = 200.0!
        Me.SprPower_Sheet1.Columns.Get(3).Width = 280.0!
        '
        'frmForm01AESIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 724)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "frmForm01AESIC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ESIC Form No. 01-A"
        CType(Me.SprProprietor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprProprietor_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprOffices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprOffices_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprPower_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtEstName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmployarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEstAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEstPin As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEstPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEstFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEstEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEstState As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEstDistrict As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEstTown As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEstWard As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEstPoliceStation As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEstHudbastNo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtAcntNo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtBankBr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtAcntNo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtBankBr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAcntNo3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtBankBr3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCircle As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtWork As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtWorkNature As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SprProprietor As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprProprietor_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprOffices As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprOffices_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprPower As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprPower_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
