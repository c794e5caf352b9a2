<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormA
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEstablishmentAddress3 = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCAAddress3 = New System.Windows.Forms.TextBox()
        Me.txtCAAddress2 = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.txtEmpPresentDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboWheatherSeasonal = New System.Windows.Forms.ComboBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtCAAddress = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNatureOfIndustry = New System.Windows.Forms.TextBox()
        Me.txtMaxNoOfPersons = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmployerDesignation = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtHeadOfficeAddress3 = New System.Windows.Forms.TextBox()
        Me.txtHeadOfficeAddress2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBranch3Name = New System.Windows.Forms.TextBox()
        Me.txtBranch3Address = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtBranch2Name = New System.Windows.Forms.TextBox()
        Me.txtBranch2Address = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBranch1Name = New System.Windows.Forms.TextBox()
        Me.txtBranch1Address = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNoOfEmployees = New System.Windows.Forms.TextBox()
        Me.txtHeadOfficeName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtHeadOfficeAddress = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEstablishmentName = New System.Windows.Forms.TextBox()
        Me.txtEstablishmentAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtNoOfPersonsEmployed = New System.Windows.Forms.TextBox()
        Me.txtOpeningDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNoOfEmpCoveredByAct = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.lblSave)
        Me.Panel1.Controls.Add(Me.btnFillFromMaster)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 67)
        Me.Panel1.TabIndex = 32
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(910, 39)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 37
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'lblSave
        '
        Me.lblSave.AutoSize = True
        Me.lblSave.BackColor = System.Drawing.Color.Transparent
        Me.lblSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSave.ForeColor = System.Drawing.Color.Red
        Me.lblSave.Location = New System.Drawing.Point(481, 46)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(157, 15)
        Me.lblSave.TabIndex = 79
        Me.lblSave.Text = "Filled From Saved Data"
        Me.lblSave.Visible = False
        '
        'btnFillFromMaster
        '
        Me.btnFillFromMaster.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFillFromMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromMaster.Location = New System.Drawing.Point(653, 39)
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.btnFillFromMaster.Size = New System.Drawing.Size(95, 23)
        Me.btnFillFromMaster.TabIndex = 33
        Me.btnFillFromMaster.Text = "Fill From Master"
        Me.btnFillFromMaster.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(859, 39)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(49, 23)
        Me.btnPrint.TabIndex = 36
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(972, 39)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(43, 23)
        Me.btnClose.TabIndex = 38
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(802, 39)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(55, 23)
        Me.btnPreview.TabIndex = 35
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(751, 39)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(49, 23)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(505, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "[Notice of opening]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.Navy
        Me.lblHeading.Location = New System.Drawing.Point(483, 5)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(170, 26)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.Text = "FORM ‘A’"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 609)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAddress3)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAddress2)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress3)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress2)
        Me.GroupBox1.Controls.Add(Me.txtEmployerName)
        Me.GroupBox1.Controls.Add(Me.txtEmpPresentDate)
        Me.GroupBox1.Controls.Add(Me.cboWheatherSeasonal)
        Me.GroupBox1.Controls.Add(Me.txtDate)
        Me.GroupBox1.Controls.Add(Me.txtCAAddress)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtPlace)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtNatureOfIndustry)
        Me.GroupBox1.Controls.Add(Me.txtMaxNoOfPersons)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtEmployerDesignation)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentName)
        Me.GroupBox1.Controls.Add(Me.txtEstablishmentAddress)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtNoOfPersonsEmployed)
        Me.GroupBox1.Controls.Add(Me.txtOpeningDate)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtNoOfEmpCoveredByAct)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(11, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1007, 575)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Establishment && Employer Details"
        '
        'txtEstablishmentAddress3
        '
        Me.txtEstablishmentAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress3.Location = New System.Drawing.Point(201, 113)
        Me.txtEstablishmentAddress3.Name = "txtEstablishmentAddress3"
        Me.txtEstablishmentAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress3.TabIndex = 5
        '
        'txtEstablishmentAddress2
        '
        Me.txtEstablishmentAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress2.Location = New System.Drawing.Point(201, 87)
        Me.txtEstablishmentAddress2.Name = "txtEstablishmentAddress2"
        Me.txtEstablishmentAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress2.TabIndex = 4
        '
        'txtCAAddress3
        '
        Me.txtCAAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress3.Location = New System.Drawing.Point(201, 503)
        Me.txtCAAddress3.Name = "txtCAAddress3"
        Me.txtCAAddress3.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress3.TabIndex = 29
        '
        'txtCAAddress2
        '
        Me.txtCAAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress2.Location = New System.Drawing.Point(201, 478)
        Me.txtCAAddress2.Name = "txtCAAddress2"
        Me.txtCAAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress2.TabIndex = 28
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(201, 139)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(264, 21)
        Me.txtEmployerName.TabIndex = 6
        '
        'txtEmpPresentDate
        '
        Me.txtEmpPresentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpPresentDate.Location = New System.Drawing.Point(889, 35)
        Me.txtEmpPresentDate.Mask = "##/##/####"
        Me.txtEmpPresentDate.Name = "txtEmpPresentDate"
        Me.txtEmpPresentDate.Size = New System.Drawing.Size(108, 21)
        Me.txtEmpPresentDate.TabIndex = 10
        '
        'cboWheatherSeasonal
        '
        Me.cboWheatherSeasonal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWheatherSeasonal.FormattingEnabled = True
        Me.cboWheatherSeasonal.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboWheatherSeasonal.Location = New System.Drawing.Point(742, 132)
        Me.cboWheatherSeasonal.Name = "cboWheatherSeasonal"
        Me.cboWheatherSeasonal.Size = New System.Drawing.Size(100, 23)
        Me.cboWheatherSeasonal.TabIndex = 13
        '
        'txtDate
        '
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(744, 477)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 21)
        Me.txtDate.TabIndex = 31
        '
        'txtCAAddress
        '
        Me.txtCAAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAAddress.Location = New System.Drawing.Point(201, 453)
        Me.txtCAAddress.Name = "txtCAAddress"
        Me.txtCAAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtCAAddress.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(469, 480)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 15)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "Date"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(744, 453)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(100, 21)
        Me.txtPlace.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(470, 455)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 15)
        Me.Label21.TabIndex = 76
        Me.Label21.Text = "Place"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(19, 455)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(175, 15)
        Me.Label22.TabIndex = 78
        Me.Label22.Text = "Address of Controlling Authority"
        '
        'txtNatureOfIndustry
        '
        Me.txtNatureOfIndustry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNatureOfIndustry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatureOfIndustry.Location = New System.Drawing.Point(742, 96)
        Me.txtNatureOfIndustry.MaxLength = 100
        Me.txtNatureOfIndustry.Name = "txtNatureOfIndustry"
        Me.txtNatureOfIndustry.Size = New System.Drawing.Size(255, 21)
        Me.txtNatureOfIndustry.TabIndex = 12
        '
        'txtMaxNoOfPersons
        '
        Me.txtMaxNoOfPersons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxNoOfPersons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxNoOfPersons.Location = New System.Drawing.Point(742, 35)
        Me.txtMaxNoOfPersons.MaxLength = 10
        Me.txtMaxNoOfPersons.Name = "txtMaxNoOfPersons"
        Me.txtMaxNoOfPersons.Size = New System.Drawing.Size(143, 21)
        Me.txtMaxNoOfPersons.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(19, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Name of the employer."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(19, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Name of the establishment"
        '
        'txtEmployerDesignation
        '
        Me.txtEmployerDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerDesignation.Location = New System.Drawing.Point(201, 165)
        Me.txtEmployerDesignation.Name = "txtEmployerDesignation"
        Me.txtEmployerDesignation.Size = New System.Drawing.Size(264, 21)
        Me.txtEmployerDesignation.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtHeadOfficeAddress3)
        Me.GroupBox3.Controls.Add(Me.txtHeadOfficeAddress2)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtBranch3Name)
        Me.GroupBox3.Controls.Add(Me.txtBranch3Address)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtBranch2Name)
        Me.GroupBox3.Controls.Add(Me.txtBranch2Address)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtBranch1Name)
        Me.GroupBox3.Controls.Add(Me.txtBranch1Address)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtNoOfEmployees)
        Me.GroupBox3.Controls.Add(Me.txtHeadOfficeName)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtHeadOfficeAddress)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(997, 228)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Details of Head Office/Branches."
        '
        'txtHeadOfficeAddress3
        '
        Me.txtHeadOfficeAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress3.Location = New System.Drawing.Point(736, 70)
        Me.txtHeadOfficeAddress3.Name = "txtHeadOfficeAddress3"
        Me.txtHeadOfficeAddress3.Size = New System.Drawing.Size(255, 21)
        Me.txtHeadOfficeAddress3.TabIndex = 19
        '
        'txtHeadOfficeAddress2
        '
        Me.txtHeadOfficeAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress2.Location = New System.Drawing.Point(736, 45)
        Me.txtHeadOfficeAddress2.Name = "txtHeadOfficeAddress2"
        Me.txtHeadOfficeAddress2.Size = New System.Drawing.Size(255, 21)
        Me.txtHeadOfficeAddress2.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(464, 196)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 15)
        Me.Label16.TabIndex = 88
        Me.Label16.Text = "Address"
        '
        'txtBranch3Name
        '
        Me.txtBranch3Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch3Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch3Name.Location = New System.Drawing.Point(195, 193)
        Me.txtBranch3Name.Name = "txtBranch3Name"
        Me.txtBranch3Name.Size = New System.Drawing.Size(264, 21)
        Me.txtBranch3Name.TabIndex = 25
        '
        'txtBranch3Address
        '
        Me.txtBranch3Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch3Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch3Address.Location = New System.Drawing.Point(736, 187)
        Me.txtBranch3Address.Multiline = True
        Me.txtBranch3Address.Name = "txtBranch3Address"
        Me.txtBranch3Address.Size = New System.Drawing.Size(255, 36)
        Me.txtBranch3Address.TabIndex = 26
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(13, 196)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 15)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "3.  Name"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(464, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 15)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "Address"
        '
        'txtBranch2Name
        '
        Me.txtBranch2Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch2Name.Location = New System.Drawing.Point(195, 151)
        Me.txtBranch2Name.Name = "txtBranch2Name"
        Me.txtBranch2Name.Size = New System.Drawing.Size(264, 21)
        Me.txtBranch2Name.TabIndex = 23
        '
        'txtBranch2Address
        '
        Me.txtBranch2Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch2Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch2Address.Location = New System.Drawing.Point(736, 145)
        Me.txtBranch2Address.Multiline = True
        Me.txtBranch2Address.Name = "txtBranch2Address"
        Me.txtBranch2Address.Size = New System.Drawing.Size(255, 36)
        Me.txtBranch2Address.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(13, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 15)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "2.  Name"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(464, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 15)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Address"
        '
        'txtBranch1Name
        '
        Me.txtBranch1Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch1Name.Location = New System.Drawing.Point(195, 110)
        Me.txtBranch1Name.Name = "txtBranch1Name"
        Me.txtBranch1Name.Size = New System.Drawing.Size(264, 21)
        Me.txtBranch1Name.TabIndex = 21
        '
        'txtBranch1Address
        '
        Me.txtBranch1Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch1Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch1Address.Location = New System.Drawing.Point(736, 104)
        Me.txtBranch1Address.Multiline = True
        Me.txtBranch1Address.Name = "txtBranch1Address"
        Me.txtBranch1Address.Size = New System.Drawing.Size(255, 36)
        Me.txtBranch1Address.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(13, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 15)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "1.  Name"
        '
        'txtNoOfEmployees
        '
        Me.txtNoOfEmployees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfEmployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfEmployees.Location = New System.Drawing.Point(195, 53)
        Me.txtNoOfEmployees.Name = "txtNoOfEmployees"
        Me.txtNoOfEmployees.Size = New System.Drawing.Size(264, 21)
        Me.txtNoOfEmployees.TabIndex = 20
        '
        'txtHeadOfficeName
        '
        Me.txtHeadOfficeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeName.Location = New System.Drawing.Point(195, 26)
        Me.txtHeadOfficeName.Name = "txtHeadOfficeName"
        Me.txtHeadOfficeName.Size = New System.Drawing.Size(264, 21)
        Me.txtHeadOfficeName.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 15)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "Number of employees"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 15)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Name of the Head Office"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(464, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 15)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Address of the Head Office"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(13, 87)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(263, 15)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Names and address of other Branches in India."
        '
        'txtHeadOfficeAddress
        '
        Me.txtHeadOfficeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeadOfficeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeadOfficeAddress.Location = New System.Drawing.Point(736, 20)
        Me.txtHeadOfficeAddress.Name = "txtHeadOfficeAddress"
        Me.txtHeadOfficeAddress.Size = New System.Drawing.Size(255, 21)
        Me.txtHeadOfficeAddress.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Designation of the employer"
        '
        'txtEstablishmentName
        '
        Me.txtEstablishmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentName.Location = New System.Drawing.Point(201, 35)
        Me.txtEstablishmentName.Name = "txtEstablishmentName"
        Me.txtEstablishmentName.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentName.TabIndex = 2
        '
        'txtEstablishmentAddress
        '
        Me.txtEstablishmentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstablishmentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstablishmentAddress.Location = New System.Drawing.Point(201, 61)
        Me.txtEstablishmentAddress.Name = "txtEstablishmentAddress"
        Me.txtEstablishmentAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtEstablishmentAddress.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(19, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Address of the establishment"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(469, 166)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 15)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Date of opening"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(469, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(282, 30)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Maximum number of persons employed on any day during the preceding twelve months " &
    "with date."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(469, 139)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 15)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "Whether seasonal"
        '
        'txtNoOfPersonsEmployed
        '
        Me.txtNoOfPersonsEmployed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfPersonsEmployed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfPersonsEmployed.Location = New System.Drawing.Point(201, 191)
        Me.txtNoOfPersonsEmployed.Name = "txtNoOfPersonsEmployed"
        Me.txtNoOfPersonsEmployed.Size = New System.Drawing.Size(264, 21)
        Me.txtNoOfPersonsEmployed.TabIndex = 8
        '
        'txtOpeningDate
        '
        Me.txtOpeningDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpeningDate.Location = New System.Drawing.Point(742, 162)
        Me.txtOpeningDate.Mask = "##/##/####"
        Me.txtOpeningDate.Name = "txtOpeningDate"
        Me.txtOpeningDate.Size = New System.Drawing.Size(100, 21)
        Me.txtOpeningDate.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(470, 99)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Nature of industry"
        '
        'txtNoOfEmpCoveredByAct
        '
        Me.txtNoOfEmpCoveredByAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfEmpCoveredByAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfEmpCoveredByAct.Location = New System.Drawing.Point(742, 69)
        Me.txtNoOfEmpCoveredByAct.MaxLength = 10
        Me.txtNoOfEmpCoveredByAct.Name = "txtNoOfEmpCoveredByAct"
        Me.txtNoOfEmpCoveredByAct.Size = New System.Drawing.Size(255, 21)
        Me.txtNoOfEmpCoveredByAct.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(19, 193)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(166, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Number of person employed."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(469, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(231, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Number of employees covered by the Act."
        '
        'frmFormA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 676)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFormA"
        Me.Text = "Form-A (Notice of opening)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNoOfPersonsEmployed As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtOpeningDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNoOfEmpCoveredByAct As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNatureOfIndustry As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxNoOfPersons As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNoOfEmployees As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtBranch3Name As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch3Address As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBranch2Name As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch2Address As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBranch1Name As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch1Address As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCAAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboWheatherSeasonal As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmpPresentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCAAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadOfficeAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents btnFillFromMaster As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
