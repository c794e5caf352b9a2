Partial Class frmChallan280
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optTaxOtherCompany As System.Windows.Forms.RadioButton
    Friend WithEvents optTaxOnCompany As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPanBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents cboAssessmentYear As System.Windows.Forms.ComboBox
    Friend WithEvents txtPan As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents optDistributedIncomTax As System.Windows.Forms.RadioButton
    Friend WithEvents optDomesticCompTax As System.Windows.Forms.RadioButton
    Friend WithEvents optSurtax As System.Windows.Forms.RadioButton
    Friend WithEvents optRegularAssTax As System.Windows.Forms.RadioButton
    Friend WithEvents optSATax As System.Windows.Forms.RadioButton
    Friend WithEvents optadvetax As System.Windows.Forms.RadioButton
    Friend WithEvents txtInstallmentNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintCheque As System.Windows.Forms.Button
    Friend WithEvents mskChallanDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboDrawnBank As System.Windows.Forms.ComboBox
    Friend WithEvents mskDateOfCheque As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalPayment As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optTaxOtherCompany = New System.Windows.Forms.RadioButton()
        Me.optTaxOnCompany = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkPanBarcode = New System.Windows.Forms.CheckBox()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.txtPan = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.optDistributedIncomTax = New System.Windows.Forms.RadioButton()
        Me.optDomesticCompTax = New System.Windows.Forms.RadioButton()
        Me.optSurtax = New System.Windows.Forms.RadioButton()
        Me.optRegularAssTax = New System.Windows.Forms.RadioButton()
        Me.optSATax = New System.Windows.Forms.RadioButton()
        Me.optadvetax = New System.Windows.Forms.RadioButton()
        Me.txtInstallmentNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintCheque = New System.Windows.Forms.Button()
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboDrawnBank = New System.Windows.Forms.ComboBox()
        Me.mskDateOfCheque = New System.Windows.Forms.MaskedTextBox()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtTotalPayment = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.txtPenalty = New System.Windows.Forms.TextBox()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.txtEducationcess = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.mskDateOfPayment = New System.Windows.Forms.MaskedTextBox()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.cboPaymentBank = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.butPrintCheque = New System.Windows.Forms.Button()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butPreview = New System.Windows.Forms.Button()
        Me.butSave = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEPayment = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboChallanList1 = New System.Windows.Forms.ComboBox()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(134, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 20)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(260, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(108, 48)
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(374, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(108, 48)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optTaxOtherCompany)
        Me.GroupBox2.Controls.Add(Me.optTaxOnCompany)
        Me.GroupBox2.Location = New System.Drawing.Point(488, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 48)
        '
        'optTaxOtherCompany
        '
        Me.optTaxOtherCompany.Location = New System.Drawing.Point(8, 20)
        Me.optTaxOtherCompany.Name = "optTaxOtherCompany"
        Me.optTaxOtherCompany.Size = New System.Drawing.Size(170, 20)
        Me.optTaxOtherCompany.TabIndex = 5
        Me.optTaxOtherCompany.Text = "Tax Other Company"
        '
        'optTaxOnCompany
        '
        Me.optTaxOnCompany.Location = New System.Drawing.Point(184, 20)
        Me.optTaxOnCompany.Name = "optTaxOnCompany"
        Me.optTaxOnCompany.Size = New System.Drawing.Size(170, 20)
        Me.optTaxOnCompany.TabIndex = 6
        Me.optTaxOnCompany.Text = "Tax On Company"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkPanBarcode)
        Me.GroupBox3.Controls.Add(Me.cboAssessmentYear)
        Me.GroupBox3.Controls.Add(Me.txtPan)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(428, 76)
        '
        'chkPanBarcode
        '
        Me.chkPanBarcode.Location = New System.Drawing.Point(8, 20)
        Me.chkPanBarcode.Name = "chkPanBarcode"
        Me.chkPanBarcode.Size = New System.Drawing.Size(170, 20)
        Me.chkPanBarcode.TabIndex = 8
        Me.chkPanBarcode.Text = "Pan Barcode"
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.Location = New System.Drawing.Point(184, 20)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(160, 21)
        Me.cboAssessmentYear.TabIndex = 9
        '
        'txtPan
        '
        Me.txtPan.Location = New System.Drawing.Point(8, 47)
        Me.txtPan.Name = "txtPan"
        Me.txtPan.Size = New System.Drawing.Size(160, 21)
        Me.txtPan.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(174, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(300, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.optDistributedIncomTax)
        Me.GroupBox5.Controls.Add(Me.optDomesticCompTax)
        Me.GroupBox5.Controls.Add(Me.optSurtax)
        Me.GroupBox5.Controls.Add(Me.optRegularAssTax)
        Me.GroupBox5.Controls.Add(Me.optSATax)
        Me.GroupBox5.Controls.Add(Me.optadvetax)
        Me.GroupBox5.Controls.Add(Me.txtInstallmentNo)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtAddress2)
        Me.GroupBox5.Controls.Add(Me.txtAddress1)
        Me.GroupBox5.Controls.Add(Me.txtname)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(442, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(468, 180)
        '
        'optDistributedIncomTax
        '
        Me.optDistributedIncomTax.Location = New System.Drawing.Point(8, 20)
        Me.optDistributedIncomTax.Name = "optDistributedIncomTax"
        Me.optDistributedIncomTax.Size = New System.Drawing.Size(170, 20)
        Me.optDistributedIncomTax.TabIndex = 14
        Me.optDistributedIncomTax.Text = "Distributed Incom Tax"
        '
        'optDomesticCompTax
        '
        Me.optDomesticCompTax.Location = New System.Drawing.Point(184, 20)
        Me.optDomesticCompTax.Name = "optDomesticCompTax"
        Me.optDomesticCompTax.Size = New System.Drawing.Size(170, 20)
        Me.optDomesticCompTax.TabIndex = 15
        Me.optDomesticCompTax.Text = "Domestic Comp Tax"
        '
        'optSurtax
        '
        Me.optSurtax.Location = New System.Drawing.Point(8, 46)
        Me.optSurtax.Name = "optSurtax"
        Me.optSurtax.Size = New System.Drawing.Size(170, 20)
        Me.optSurtax.TabIndex = 16
        Me.optSurtax.Text = "Surtax"
        '
        'optRegularAssTax
        '
        Me.optRegularAssTax.Location = New System.Drawing.Point(184, 46)
        Me.optRegularAssTax.Name = "optRegularAssTax"
        Me.optRegularAssTax.Size = New System.Drawing.Size(170, 20)
        Me.optRegularAssTax.TabIndex = 17
        Me.optRegularAssTax.Text = "Regular Ass Tax"
        '
        'optSATax
        '
        Me.optSATax.Location = New System.Drawing.Point(8, 72)
        Me.optSATax.Name = "optSATax"
        Me.optSATax.Size = New System.Drawing.Size(170, 20)
        Me.optSATax.TabIndex = 18
        Me.optSATax.Text = "SA Tax"
        '
        'optadvetax
        '
        Me.optadvetax.Location = New System.Drawing.Point(184, 72)
        Me.optadvetax.Name = "optadvetax"
        Me.optadvetax.Size = New System.Drawing.Size(170, 20)
        Me.optadvetax.TabIndex = 19
        Me.optadvetax.Text = "optadvetax"
        '
        'txtInstallmentNo
        '
        Me.txtInstallmentNo.Location = New System.Drawing.Point(8, 98)
        Me.txtInstallmentNo.Name = "txtInstallmentNo"
        Me.txtInstallmentNo.Size = New System.Drawing.Size(160, 21)
        Me.txtInstallmentNo.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(174, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(300, 98)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress2.TabIndex = 22
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(8, 125)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(160, 21)
        Me.txtAddress1.TabIndex = 23
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(174, 125)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(160, 21)
        Me.txtname.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(340, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdPrintCheque)
        Me.GroupBox8.Controls.Add(Me.mskChallanDate)
        Me.GroupBox8.Controls.Add(Me.cboDrawnBank)
        Me.GroupBox8.Controls.Add(Me.mskDateOfCheque)
        Me.GroupBox8.Controls.Add(Me.txtChequeNo)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 248)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(408, 108)
        '
        'cmdPrintCheque
        '
        Me.cmdPrintCheque.Location = New System.Drawing.Point(8, 20)
        Me.cmdPrintCheque.Name = "cmdPrintCheque"
        Me.cmdPrintCheque.Size = New System.Drawing.Size(110, 27)
        Me.cmdPrintCheque.TabIndex = 28
        Me.cmdPrintCheque.Text = "Print Cheque"
        '
        'mskChallanDate
        '
        Me.mskChallanDate.Location = New System.Drawing.Point(124, 20)
        Me.mskChallanDate.Name = "mskChallanDate"
        Me.mskChallanDate.Size = New System.Drawing.Size(100, 21)
        Me.mskChallanDate.TabIndex = 29
        '
        'cboDrawnBank
        '
        Me.cboDrawnBank.Location = New System.Drawing.Point(230, 20)
        Me.cboDrawnBank.Name = "cboDrawnBank"
        Me.cboDrawnBank.Size = New System.Drawing.Size(160, 21)
        Me.cboDrawnBank.TabIndex = 30
        '
        'mskDateOfCheque
        '
        Me.mskDateOfCheque.Location = New System.Drawing.Point(8, 53)
        Me.mskDateOfCheque.Name = "mskDateOfCheque"
        Me.mskDateOfCheque.Size = New System.Drawing.Size(100, 21)
        Me.mskDateOfCheque.TabIndex = 31
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(114, 53)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(160, 21)
        Me.txtChequeNo.TabIndex = 32
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(280, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(134, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(260, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtTotalPayment)
        Me.GroupBox6.Location = New System.Drawing.Point(422, 248)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(176, 49)
        '
        'txtTotalPayment
        '
        Me.txtTotalPayment.Location = New System.Drawing.Point(8, 20)
        Me.txtTotalPayment.Name = "txtTotalPayment"
        Me.txtTotalPayment.Size = New System.Drawing.Size(160, 21)
        Me.txtTotalPayment.TabIndex = 38
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtOther)
        Me.Panel1.Controls.Add(Me.txtPenalty)
        Me.Panel1.Controls.Add(Me.txtInterest)
        Me.Panel1.Controls.Add(Me.txtEducationcess)
        Me.Panel1.Controls.Add(Me.txtSurcharge)
        Me.Panel1.Controls.Add(Me.txtTax)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(8, 362)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(468, 143)
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(8, 8)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(160, 21)
        Me.txtOther.TabIndex = 40
        '
        'txtPenalty
        '
        Me.txtPenalty.Location = New System.Drawing.Point(174, 8)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(160, 21)
        Me.txtPenalty.TabIndex = 41
        '
        'txtInterest
        '
        Me.txtInterest.Location = New System.Drawing.Point(8, 35)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(160, 21)
        Me.txtInterest.TabIndex = 42
        '
        'txtEducationcess
        '
        Me.txtEducationcess.Location = New System.Drawing.Point(174, 35)
        Me.txtEducationcess.Name = "txtEducationcess"
        Me.txtEducationcess.Size = New System.Drawing.Size(160, 21)
        Me.txtEducationcess.TabIndex = 43
        '
        'txtSurcharge
        '
        Me.txtSurcharge.Location = New System.Drawing.Point(8, 62)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(160, 21)
        Me.txtSurcharge.TabIndex = 44
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(174, 62)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(160, 21)
        Me.txtTax.TabIndex = 45
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(340, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 89)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(134, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(260, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(134, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(260, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtChallanNo)
        Me.GroupBox1.Controls.Add(Me.mskDateOfPayment)
        Me.GroupBox1.Controls.Add(Me.txtBSRCode)
        Me.GroupBox1.Controls.Add(Me.cboPaymentBank)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(482, 362)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 102)
        '
        'txtChallanNo
        '
        Me.txtChallanNo.Location = New System.Drawing.Point(8, 20)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(160, 21)
        Me.txtChallanNo.TabIndex = 54
        '
        'mskDateOfPayment
        '
        Me.mskDateOfPayment.Location = New System.Drawing.Point(174, 20)
        Me.mskDateOfPayment.Name = "mskDateOfPayment"
        Me.mskDateOfPayment.Size = New System.Drawing.Size(100, 21)
        Me.mskDateOfPayment.TabIndex = 55
        '
        'txtBSRCode
        '
        Me.txtBSRCode.Location = New System.Drawing.Point(280, 20)
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.txtBSRCode.Size = New System.Drawing.Size(160, 21)
        Me.txtBSRCode.TabIndex = 56
        '
        'cboPaymentBank
        '
        Me.cboPaymentBank.Location = New System.Drawing.Point(8, 47)
        Me.cboPaymentBank.Name = "cboPaymentBank"
        Me.cboPaymentBank.Size = New System.Drawing.Size(160, 21)
        Me.cboPaymentBank.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(174, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(300, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(134, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.butClose)
        Me.GroupBox4.Controls.Add(Me.butDelete)
        Me.GroupBox4.Controls.Add(Me.butPrintCheque)
        Me.GroupBox4.Controls.Add(Me.butPrint)
        Me.GroupBox4.Controls.Add(Me.butPreview)
        Me.GroupBox4.Controls.Add(Me.butSave)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 511)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(484, 88)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 20)
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(134, 20)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(110, 27)
        Me.butClose.TabIndex = 64
        Me.butClose.Text = "Close"
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(250, 20)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(110, 27)
        Me.butDelete.TabIndex = 65
        Me.butDelete.Text = "Delete"
        '
        'butPrintCheque
        '
        Me.butPrintCheque.Location = New System.Drawing.Point(366, 20)
        Me.butPrintCheque.Name = "butPrintCheque"
        Me.butPrintCheque.Size = New System.Drawing.Size(110, 27)
        Me.butPrintCheque.TabIndex = 66
        Me.butPrintCheque.Text = "Print Cheque"
        '
        'butPrint
        '
        Me.butPrint.Location = New System.Drawing.Point(8, 53)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(110, 27)
        Me.butPrint.TabIndex = 67
        Me.butPrint.Text = "Print"
        '
        'butPreview
        '
        Me.butPreview.Location = New System.Drawing.Point(124, 53)
        Me.butPreview.Name = "butPreview"
        Me.butPreview.Size = New System.Drawing.Size(110, 27)
        Me.butPreview.TabIndex = 68
        Me.butPreview.Text = "Preview"
        '
        'butSave
        '
        Me.butSave.Location = New System.Drawing.Point(240, 53)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(110, 27)
        Me.butSave.TabIndex = 69
        Me.butSave.Text = "Save"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnNew)
        Me.Panel5.Controls.Add(Me.btnEPayment)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.cboChallanList1)
        Me.Panel5.Location = New System.Drawing.Point(498, 511)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(368, 70)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(8, 8)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(110, 27)
        Me.btnNew.TabIndex = 71
        Me.btnNew.Text = "New"
        '
        'btnEPayment
        '
        Me.btnEPayment.Location = New System.Drawing.Point(124, 8)
        Me.btnEPayment.Name = "btnEPayment"
        Me.btnEPayment.Size = New System.Drawing.Size(110, 27)
        Me.btnEPayment.TabIndex = 72
        Me.btnEPayment.Text = "E Payment"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        '
        'cboChallanList1
        '
        Me.cboChallanList1.Location = New System.Drawing.Point(8, 41)
        Me.cboChallanList1.Name = "cboChallanList1"
        Me.cboChallanList1.Size = New System.Drawing.Size(160, 21)
        Me.cboChallanList1.TabIndex = 74
        '
        'frmChallan280
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(938, 607)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Panel5)
        Me.AutoScroll = True
        Me.Name = "frmChallan280"
        Me.Text = "Challan280"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
