Partial Class frmChallan281
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents txtFileno As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optNonCompanyDeductee As System.Windows.Forms.RadioButton
    Friend WithEvents optCompanyDeductee As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtaddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPan As System.Windows.Forms.TextBox
    Friend WithEvents cboAssessmentYear As System.Windows.Forms.ComboBox
    Friend WithEvents chktanbarcode As System.Windows.Forms.CheckBox
    Friend WithEvents txtTan As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRegularAssessment As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayebleTaxpayer As System.Windows.Forms.CheckBox
    Friend WithEvents cboQurter As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTotalPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtOthers As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtEducationCess As System.Windows.Forms.TextBox
    Friend WithEvents txtSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents mskDateOfPayment As System.Windows.Forms.MaskedTextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.txtFileno = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optNonCompanyDeductee = New System.Windows.Forms.RadioButton()
        Me.optCompanyDeductee = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtaddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPan = New System.Windows.Forms.TextBox()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.chktanbarcode = New System.Windows.Forms.CheckBox()
        Me.txtTan = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkRegularAssessment = New System.Windows.Forms.CheckBox()
        Me.chkPayebleTaxpayer = New System.Windows.Forms.CheckBox()
        Me.cboQurter = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTotalPayment = New System.Windows.Forms.TextBox()
        Me.txtOthers = New System.Windows.Forms.TextBox()
        Me.txtPenalty = New System.Windows.Forms.TextBox()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.txtEducationCess = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.mskDateOfPayment = New System.Windows.Forms.MaskedTextBox()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.cboPymentbank = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintCheque = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboDrawnBank = New System.Windows.Forms.ComboBox()
        Me.mskDateOfCheque = New System.Windows.Forms.MaskedTextBox()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrepareNewChallan = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.butPrintCheque = New System.Windows.Forms.Button()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butPreview = New System.Windows.Forms.Button()
        Me.butSave = New System.Windows.Forms.Button()
        Me.btnEPayment = New System.Windows.Forms.Button()
        Me.cboCode = New System.Windows.Forms.ComboBox()
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox()
        Me.txtFees = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblDeductorName)
        Me.Panel4.Controls.Add(Me.txtFileno)
        Me.Panel4.Location = New System.Drawing.Point(8, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(302, 48)
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Location = New System.Drawing.Point(8, 8)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(120, 20)
        Me.lblDeductorName.Text = "Deductor Name"
        '
        'txtFileno
        '
        Me.txtFileno.Location = New System.Drawing.Point(134, 8)
        Me.txtFileno.Name = "txtFileno"
        Me.txtFileno.Size = New System.Drawing.Size(160, 21)
        Me.txtFileno.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optNonCompanyDeductee)
        Me.GroupBox3.Controls.Add(Me.optCompanyDeductee)
        Me.GroupBox3.Location = New System.Drawing.Point(316, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(362, 48)
        '
        'optNonCompanyDeductee
        '
        Me.optNonCompanyDeductee.Location = New System.Drawing.Point(8, 20)
        Me.optNonCompanyDeductee.Name = "optNonCompanyDeductee"
        Me.optNonCompanyDeductee.Size = New System.Drawing.Size(170, 20)
        Me.optNonCompanyDeductee.TabIndex = 4
        Me.optNonCompanyDeductee.Text = "Non Company Deductee"
        '
        'optCompanyDeductee
        '
        Me.optCompanyDeductee.Location = New System.Drawing.Point(184, 20)
        Me.optCompanyDeductee.Name = "optCompanyDeductee"
        Me.optCompanyDeductee.Size = New System.Drawing.Size(170, 20)
        Me.optCompanyDeductee.TabIndex = 5
        Me.optCompanyDeductee.Text = "Company Deductee"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtaddress2)
        Me.GroupBox2.Controls.Add(Me.txtAddress1)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtPan)
        Me.GroupBox2.Controls.Add(Me.cboAssessmentYear)
        Me.GroupBox2.Controls.Add(Me.chktanbarcode)
        Me.GroupBox2.Controls.Add(Me.txtTan)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(478, 156)
        '
        'txtaddress2
        '
        Me.txtaddress2.Location = New System.Drawing.Point(8, 20)
        Me.txtaddress2.Name = "txtaddress2"
        Me.txtaddress2.Size = New System.Drawing.Size(160, 21)
        Me.txtaddress2.TabIndex = 7
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(174, 20)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress1.TabIndex = 8
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(8, 47)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(160, 21)
        Me.txtName.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(174, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(300, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'txtPan
        '
        Me.txtPan.Location = New System.Drawing.Point(8, 74)
        Me.txtPan.Name = "txtPan"
        Me.txtPan.Size = New System.Drawing.Size(160, 21)
        Me.txtPan.TabIndex = 12
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.Location = New System.Drawing.Point(174, 74)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(160, 21)
        Me.cboAssessmentYear.TabIndex = 13
        '
        'chktanbarcode
        '
        Me.chktanbarcode.Location = New System.Drawing.Point(8, 101)
        Me.chktanbarcode.Name = "chktanbarcode"
        Me.chktanbarcode.Size = New System.Drawing.Size(170, 20)
        Me.chktanbarcode.TabIndex = 14
        Me.chktanbarcode.Text = "chktanbarcode"
        '
        'txtTan
        '
        Me.txtTan.Location = New System.Drawing.Point(184, 101)
        Me.txtTan.Name = "txtTan"
        Me.txtTan.Size = New System.Drawing.Size(160, 21)
        Me.txtTan.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(350, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(134, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkRegularAssessment)
        Me.GroupBox4.Controls.Add(Me.chkPayebleTaxpayer)
        Me.GroupBox4.Controls.Add(Me.cboQurter)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(492, 62)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(428, 75)
        '
        'chkRegularAssessment
        '
        Me.chkRegularAssessment.Location = New System.Drawing.Point(8, 20)
        Me.chkRegularAssessment.Name = "chkRegularAssessment"
        Me.chkRegularAssessment.Size = New System.Drawing.Size(170, 20)
        Me.chkRegularAssessment.TabIndex = 20
        Me.chkRegularAssessment.Text = "Regular Assessment"
        '
        'chkPayebleTaxpayer
        '
        Me.chkPayebleTaxpayer.Location = New System.Drawing.Point(184, 20)
        Me.chkPayebleTaxpayer.Name = "chkPayebleTaxpayer"
        Me.chkPayebleTaxpayer.Size = New System.Drawing.Size(170, 20)
        Me.chkPayebleTaxpayer.TabIndex = 21
        Me.chkPayebleTaxpayer.Text = "Payeble Taxpayer"
        '
        'cboQurter
        '
        Me.cboQurter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQurter.Location = New System.Drawing.Point(8, 46)
        Me.cboQurter.Name = "cboQurter"
        Me.cboQurter.Size = New System.Drawing.Size(160, 21)
        Me.cboQurter.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(174, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(300, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(108, 48)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtTotalPayment)
        Me.Panel1.Controls.Add(Me.txtOthers)
        Me.Panel1.Controls.Add(Me.txtPenalty)
        Me.Panel1.Controls.Add(Me.txtInterest)
        Me.Panel1.Controls.Add(Me.txtEducationCess)
        Me.Panel1.Controls.Add(Me.txtSurcharge)
        Me.Panel1.Controls.Add(Me.txtTax)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(122, 224)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 170)
        '
        'txtTotalPayment
        '
        Me.txtTotalPayment.Location = New System.Drawing.Point(8, 8)
        Me.txtTotalPayment.Name = "txtTotalPayment"
        Me.txtTotalPayment.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalPayment.TabIndex = 27
        '
        'txtOthers
        '
        Me.txtOthers.Location = New System.Drawing.Point(174, 8)
        Me.txtOthers.Name = "txtOthers"
        Me.txtOthers.Size = New System.Drawing.Size(160, 21)
        Me.txtOthers.TabIndex = 28
        '
        'txtPenalty
        '
        Me.txtPenalty.Location = New System.Drawing.Point(8, 35)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(160, 21)
        Me.txtPenalty.TabIndex = 29
        '
        'txtInterest
        '
        Me.txtInterest.Location = New System.Drawing.Point(174, 35)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(160, 21)
        Me.txtInterest.TabIndex = 30
        '
        'txtEducationCess
        '
        Me.txtEducationCess.Location = New System.Drawing.Point(8, 62)
        Me.txtEducationCess.Name = "txtEducationCess"
        Me.txtEducationCess.Size = New System.Drawing.Size(160, 21)
        Me.txtEducationCess.TabIndex = 31
        '
        'txtSurcharge
        '
        Me.txtSurcharge.Location = New System.Drawing.Point(174, 62)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(160, 21)
        Me.txtSurcharge.TabIndex = 32
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(8, 89)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(160, 21)
        Me.txtTax.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(174, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(300, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(134, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(260, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 142)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(134, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtChallanNo)
        Me.GroupBox6.Controls.Add(Me.mskDateOfPayment)
        Me.GroupBox6.Controls.Add(Me.txtBSRCode)
        Me.GroupBox6.Controls.Add(Me.cboPymentbank)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 400)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(448, 102)
        '
        'txtChallanNo
        '
        Me.txtChallanNo.Location = New System.Drawing.Point(8, 20)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(160, 21)
        Me.txtChallanNo.TabIndex = 42
        '
        'mskDateOfPayment
        '
        Me.mskDateOfPayment.Location = New System.Drawing.Point(174, 20)
        Me.mskDateOfPayment.Name = "mskDateOfPayment"
        Me.mskDateOfPayment.Size = New System.Drawing.Size(100, 21)
        Me.mskDateOfPayment.TabIndex = 43
        '
        'txtBSRCode
        '
        Me.txtBSRCode.Location = New System.Drawing.Point(280, 20)
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.txtBSRCode.Size = New System.Drawing.Size(160, 21)
        Me.txtBSRCode.TabIndex = 44
        '
        'cboPymentbank
        '
        Me.cboPymentbank.Location = New System.Drawing.Point(8, 47)
        Me.cboPymentbank.Name = "cboPymentbank"
        Me.cboPymentbank.Size = New System.Drawing.Size(160, 21)
        Me.cboPymentbank.TabIndex = 45
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(174, 47)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(300, 47)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 74)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(134, 74)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdPrintCheque)
        Me.GroupBox8.Location = New System.Drawing.Point(462, 400)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(126, 55)
        '
        'cmdPrintCheque
        '
        Me.cmdPrintCheque.Location = New System.Drawing.Point(8, 20)
        Me.cmdPrintCheque.Name = "cmdPrintCheque"
        Me.cmdPrintCheque.Size = New System.Drawing.Size(110, 27)
        Me.cmdPrintCheque.TabIndex = 51
        Me.cmdPrintCheque.Text = "Print Cheque"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.mskChallanDate)
        Me.Panel2.Controls.Add(Me.cboDrawnBank)
        Me.Panel2.Controls.Add(Me.mskDateOfCheque)
        Me.Panel2.Controls.Add(Me.txtChequeNo)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Location = New System.Drawing.Point(8, 508)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(428, 90)
        '
        'mskChallanDate
        '
        Me.mskChallanDate.Location = New System.Drawing.Point(8, 8)
        Me.mskChallanDate.Name = "mskChallanDate"
        Me.mskChallanDate.Size = New System.Drawing.Size(100, 21)
        Me.mskChallanDate.TabIndex = 53
        '
        'cboDrawnBank
        '
        Me.cboDrawnBank.Location = New System.Drawing.Point(114, 8)
        Me.cboDrawnBank.Name = "cboDrawnBank"
        Me.cboDrawnBank.Size = New System.Drawing.Size(160, 21)
        Me.cboDrawnBank.TabIndex = 54
        '
        'mskDateOfCheque
        '
        Me.mskDateOfCheque.Location = New System.Drawing.Point(280, 8)
        Me.mskDateOfCheque.Name = "mskDateOfCheque"
        Me.mskDateOfCheque.Size = New System.Drawing.Size(100, 21)
        Me.mskDateOfCheque.TabIndex = 55
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(8, 35)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(160, 21)
        Me.txtChequeNo.TabIndex = 56
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(174, 35)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(300, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(134, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(260, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(442, 508)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(108, 48)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnPrepareNewChallan)
        Me.GroupBox1.Controls.Add(Me.butClose)
        Me.GroupBox1.Controls.Add(Me.butDelete)
        Me.GroupBox1.Controls.Add(Me.butPrintCheque)
        Me.GroupBox1.Controls.Add(Me.butPrint)
        Me.GroupBox1.Controls.Add(Me.butPreview)
        Me.GroupBox1.Controls.Add(Me.butSave)
        Me.GroupBox1.Controls.Add(Me.btnEPayment)
        Me.GroupBox1.Controls.Add(Me.cboCode)
        Me.GroupBox1.Controls.Add(Me.cboChallanList1)
        Me.GroupBox1.Controls.Add(Me.txtFees)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 604)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 148)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'btnPrepareNewChallan
        '
        Me.btnPrepareNewChallan.Location = New System.Drawing.Point(134, 20)
        Me.btnPrepareNewChallan.Name = "btnPrepareNewChallan"
        Me.btnPrepareNewChallan.Size = New System.Drawing.Size(110, 27)
        Me.btnPrepareNewChallan.TabIndex = 65
        Me.btnPrepareNewChallan.Text = "Prepare New Challan"
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(250, 20)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(110, 27)
        Me.butClose.TabIndex = 66
        Me.butClose.Text = "Close"
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(366, 20)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(110, 27)
        Me.butDelete.TabIndex = 67
        Me.butDelete.Text = "Delete"
        '
        'butPrintCheque
        '
        Me.butPrintCheque.Location = New System.Drawing.Point(8, 53)
        Me.butPrintCheque.Name = "butPrintCheque"
        Me.butPrintCheque.Size = New System.Drawing.Size(110, 27)
        Me.butPrintCheque.TabIndex = 68
        Me.butPrintCheque.Text = "Print Cheque"
        '
        'butPrint
        '
        Me.butPrint.Location = New System.Drawing.Point(124, 53)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(110, 27)
        Me.butPrint.TabIndex = 69
        Me.butPrint.Text = "Print"
        '
        'butPreview
        '
        Me.butPreview.Location = New System.Drawing.Point(240, 53)
        Me.butPreview.Name = "butPreview"
        Me.butPreview.Size = New System.Drawing.Size(110, 27)
        Me.butPreview.TabIndex = 70
        Me.butPreview.Text = "Preview"
        '
        'butSave
        '
        Me.butSave.Location = New System.Drawing.Point(356, 53)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(110, 27)
        Me.butSave.TabIndex = 71
        Me.butSave.Text = "Save"
        '
        'btnEPayment
        '
        Me.btnEPayment.Location = New System.Drawing.Point(8, 86)
        Me.btnEPayment.Name = "btnEPayment"
        Me.btnEPayment.Size = New System.Drawing.Size(110, 27)
        Me.btnEPayment.TabIndex = 72
        Me.btnEPayment.Text = "E Payment"
        '
        'cboCode
        '
        Me.cboCode.Location = New System.Drawing.Point(124, 86)
        Me.cboCode.Name = "cboCode"
        Me.cboCode.Size = New System.Drawing.Size(160, 21)
        Me.cboCode.TabIndex = 73
        '
        'cboChallanList1
        '
        Me.cboChallanList1.Location = New System.Drawing.Point(290, 86)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(160, 21)
        Me.cboChallanList1.TabIndex = 74
        '
        'txtFees
        '
        Me.txtFees.Location = New System.Drawing.Point(8, 119)
        Me.txtFees.Name = "txtFees"
        Me.txtFees.Size = New System.Drawing.Size(160, 21)
        Me.txtFees.TabIndex = 75
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(174, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'frmChallan281
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(928, 760)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.GroupBox1)
        Me.AutoScroll = True
        Me.Name = "frmChallan281"
        Me.Text = "Challan281"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
