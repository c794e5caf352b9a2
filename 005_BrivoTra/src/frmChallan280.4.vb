' Builds the printable challan 280 from this form's inputs and keeps the form's tax figures
' consistent while the user edits them. PopulateChallan280ForPreview copies the form's entries
' into named fields of crChallan280 through SetCrText. It ticks the chosen account and
' payment-type boxes and splits the rounded total into crore, lakh, thousand, hundred, ten and
' unit boxes in words. The TextChanged handlers for tax and surcharge recompute the education cess
' by assessment year, and the amount handlers rebuild txtTotalPayment. Every edit sets the shared
' flag blnUpdate. The remaining handlers select a box's text on entry and pair SetBackSetting with
' RestoreBackSetting around focus.
Option Strict Off
Option Explicit On

Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

	' Challan 280 Changes Start 20113009
	
	Public Sub PopulateChallan280ForPreview()

        ' This is assigned only when txtTotalPayment is not blank, so with a blank total the
        ' payer's words field receives an unassigned string.
        Dim strAmountInWords As String
        ' The two account options each tick their own box and write the same txtPayerOnAccount
        ' field, so if both were checked the second would overwrite the first.
        If optTaxOnCompany.Checked Then
            SetCrText(crChallan280, "txtCorporationTax", "ü")
            SetCrText(crChallan280, "txtPayerOnAccount", "Income Tax on Companies")
        End If
        If optTaxOtherCompany.Checked Then
            SetCrText(crChallan280, "txtIncomeTax", "ü")
            SetCrText(crChallan280, "txtPayerOnAccount", "Income Tax on Other than Companies")
        End If
        SetCrText(crChallan280, "txtPan", txtPan.Text) ' PAN
        ' The barcode field gets the uppercased PAN wrapped in asterisks, and a second field shows
        ' the plain uppercased PAN beside it.
        If chkPanBarcode.Checked Then ' pan barcode
            SetCrText(crChallan280, "txtPANBarcode", "*" & UCase(txtPan.Text) & "*")
            SetCrText(crChallan280, "txtBCPAN", UCase(txtPan.Text))
        End If
        SetCrText(crChallan280, "txtAssYear", cboAssessmentYear.Text)
        SetCrText(crChallan280, "txtname", txtname.Text)
        SetCrText(crChallan280, "txtAddress1", UCase(txtAddress1.Text))
        SetCrText(crChallan280, "txtAddress2", UCase(txtAddress2.Text))
        ' The six payment-type checks are independent, and each ticks its own box and overwrites
        ' txtPayerTypeofPayment. With none checked, that field is not set here.
        If optadvetax.Checked = True Then
            SetCrText(crChallan280, "txtAdvTax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Advance Tax")
        End If
        If optSATax.Checked = True Then
            SetCrText(crChallan280, "txtSATax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Self Assessment Tax")
        End If
        If optRegularAssTax.Checked = True Then
            SetCrText(crChallan280, "txtRegTax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Tax on Regular Assessment")
        End If
        If optSurtax.Checked = True Then
            SetCrText(crChallan280, "txtSurTax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Surtax")
        End If
        If optDomesticCompTax.Checked = True Then
            SetCrText(crChallan280, "txtDomestickTax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Tax on Distributed Profits of Domestic Companies")
        End If
        If optDistributedIncomTax.Checked = True Then
            SetCrText(crChallan280, "txtUnitTax", "ü")
            SetCrText(crChallan280, "txtPayerTypeofPayment", "Tax on Distributed Income to Unit Holders")
        End If
        ' Amounts print with no decimals and with digit grouping. Val reads only the leading
        ' numeric part of the text, so a non-numeric box prints as 0.
        SetCrText(crChallan280, "txtIT", FormatNumber(Val(txtTax.Text), 0, TriState.False, TriState.False, TriState.True))
        SetCrText(crChallan280, "txtSC", FormatNumber(Val(txtSurcharge.Text), 0, TriState.False, TriState.False, TriState.True))
        SetCrText(crChallan280, "txtEduCess", FormatNumber(Val(txtEducationcess.Text), 0, TriState.False, TriState.False, TriState.True))
        SetCrText(crChallan280, "txtInterest", FormatNumber(Val(txtInterest.Text), 0, TriState.False, TriState.False, TriState.True))
        SetCrText(crChallan280, "txtPenalty", FormatNumber(Val(txtPenalty.Text), 0, TriState.False, TriState.False, TriState.True))
        SetCrText(crChallan280, "txtOthers", FormatNumber(Val(txtOther.Text), 0, TriState.False, TriState.False, TriState.True))

        SetCrText(crChallan280, "txtTotal", FormatNumber(Val(txtTotalPayment.Text), 0, TriState.False, TriState.False, TriState.True))

        ' Grouping is off here because Val stops at the first comma: "1,235" would read as 1. The
        ' zero-decimal format rounds first, so 1234.6 becomes 1235.
        lnTotalPayment = Val(FormatNumber(Val(txtTotalPayment.Text), 0, TriState.False, TriState.False, TriState.False))

        ' With a zero or negative total, none of the digit-word boxes are written.
        If lnTotalPayment > 0 Then
            lnReminderTax = lnTotalPayment 'Assign var to take reminder
            ' Worked example for 12345678: crores 1 (remainder 2345678), lakhs 23 (remainder
            ' 45678), thousands 45 (remainder 678), then hundred 6, ten 7 and unit 8.
            lnTaxPartDigits = Int(lnReminderTax / 10000000) 'Fetch All into Crores...
            Dim TempStr1 As String
            Dim lnTemppos As Integer
            ' Unlike the lakh, thousand, hundred, ten and unit boxes, a zero crore part leaves the
            ' crore boxes unwritten instead of drawing "--".
            If lnTaxPartDigits > 0 Then
                TempStr1 = AmtPartToWords(lnTaxPartDigits)
                ' The words from AmtPartToWords are split at the first space across two boxes.
                ' Text with no space goes wholly into the first box.
                lnTemppos = InStr(1, TempStr1, " ", CompareMethod.Text)
                If lnTemppos <> 0 Then
                    SetCrText(crChallan280, "txtCrores1", Strings.Left(TempStr1, lnTemppos - 1))
                    SetCrText(crChallan280, "txtCrores2", Mid(TempStr1, lnTemppos + 1))
                Else
                    SetCrText(crChallan280, "txtCrores1", TempStr1)
                End If
            End If
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10000000) 'Reset Reminder to remove Crores part
            ' After the crores are removed the remainder is below 10000000, so this quotient is 0
            ' to 99.
            lnTaxPartDigits = Int(lnReminderTax / 100000) ' Fetch All into lacs..
            If lnTaxPartDigits > 0 Then
                TempStr1 = AmtPartToWords(lnTaxPartDigits)
                lnTemppos = InStr(1, TempStr1, " ", CompareMethod.Text)
                If lnTemppos <> 0 Then
                    SetCrText(crChallan280, "txtLacs1", Strings.Left(TempStr1, lnTemppos - 1))
                    SetCrText(crChallan280, "txtLacs2", Mid(TempStr1, lnTemppos + 1))
                Else
                    SetCrText(crChallan280, "txtLacs1", TempStr1)
                End If
            Else
                SetCrText(crChallan280, "txtLacs1", "--") 'If lacs part is not there then just draw line...
            End If
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100000) 'Remove Lacs part from total
            ' The remainder is now below 100000, so the thousands quotient is 0 to 99 and uses the
            ' same two-box split.
            lnTaxPartDigits = Int(lnReminderTax / 1000) 'Fetch only Thousand Part
            If lnTaxPartDigits > 0 Then
                TempStr1 = AmtPartToWords(lnTaxPartDigits)
                lnTemppos = InStr(1, TempStr1, " ", CompareMethod.Text)
                If lnTemppos <> 0 Then
                    SetCrText(crChallan280, "txtThousand1", Strings.Left(TempStr1, lnTemppos - 1))
                    SetCrText(crChallan280, "txtThousand2", Mid(TempStr1, lnTemppos + 1))
                Else
                    SetCrText(crChallan280, "txtThousand1", TempStr1)
                End If
            Else
                SetCrText(crChallan280, "txtThousand1", "--") 'If thouands part is not there then just draw line...
            End If
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 1000) 'Remove Thousand part from total
            ' The hundred, ten and unit parts are single digits 0 to 9, so CByte always fits, and
            ' each goes into one box without splitting.
            lnTaxPartDigits = Int(lnReminderTax / 100) 'Fetch only Hundred Part
            If lnTaxPartDigits > 0 Then
                SetCrText(crChallan280, "txthundred", AmtPartToWords(CByte(lnTaxPartDigits)))
            Else
                SetCrText(crChallan280, "txthundred", "--") 'If hundred part is not there then just draw line...
            End If
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100) 'Remove Hundred part from total
            lnTaxPartDigits = Int(lnReminderTax / 10) 'Fetch only Tenth Part
            If lnTaxPartDigits > 0 Then
                SetCrText(crChallan280, "txtTen", AmtPartToWords(CByte(lnTaxPartDigits)))
            Else
                SetCrText(crChallan280, "txtTen", "--") 'If Tenth part is not there then just draw line...
            End If
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10) 'Remove Tenth part from total
            ' What is left after removing tens is the unit digit itself.
            If lnReminderTax > 0 Then 'Fetch only Unit Part
                SetCrText(crChallan280, "txtUnit", AmtPartToWords(CByte(lnReminderTax)))
            Else
                SetCrText(crChallan280, "txtUnit", "--") 'If Unit part is not there then just draw line...
            End If

        End If

        SetCrText(crChallan280, "txtChequeNo", txtChequeNo.Text)

        ' IsDate guards the masked box, so an incomplete or invalid date prints blank instead of
        ' the mask text.
        SetCrText(crChallan280, "txtChqDate", IIf(IsDate(mskDateOfCheque.Text) = True, mskDateOfCheque.Text, ""))

        SetCrText(crChallan280, "txtDrawnOn", cboDrawnBank.Text)
        SetCrText(crChallan280, "txtChallanDate", IIf(IsDate(mskChallanDate.Text) = True, mskChallanDate.Text, ""))
        ' The words are built from the full Val of the total text, not the rounded lnTotalPayment,
        ' with " only" appended.
        If txtTotalPayment.Text <> "" Then
            strAmountInWords = AmtToWords(Val(txtTotalPayment.Text)) & " only"
        End If

        ' The payer's counterfoil repeats PAN, name, cheque number, bank and assessment year from
        ' the same inputs as the main section.
        SetCrText(crChallan280, "txtPayerPAN", txtPan.Text)

        SetCrText(crChallan280, "txtpayerName", txtname.Text)
        SetCrText(crChallan280, "txtPayerChequeNo", txtChequeNo.Text)
        SetCrText(crChallan280, "txtpayerInWords", strAmountInWords)
        SetCrText(crChallan280, "txtPayerBankName", cboDrawnBank.Text)
        SetCrText(crChallan280, "txtPayerAY", cboAssessmentYear.Text)

    End Sub

    ''' <summary>
    ''' Choosing tax on other than companies clears the domestic company distributed-profits option.
    ''' </summary>
    Private Sub optTaxOtherCompany_Click(sender As Object, e As EventArgs) Handles optTaxOtherCompany.Click
        optDomesticCompTax.Checked = False
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry lets typing replace the old value instead of appending to
    ''' it.
    ''' </summary>
    Private Sub txtTax_Enter(Sender As Object, e As EventArgs) Handles txtTax.Enter
        txtTax.SelectAll()
    End Sub

    ''' <summary>
    ''' Each field pairs SetBackSetting on GotFocus with RestoreBackSetting on LostFocus.
    ''' </summary>
    Private Sub txtTax_GotFocus(Sender As Object, e As EventArgs) Handles txtTax.GotFocus
        SetBackSetting(txtTax)
    End Sub

    Private Sub txtTax_LostFocus(Sender As Object, e As EventArgs) Handles txtTax.LostFocus
        Call RestoreBackSetting(txtTax)
    End Sub

    ''' <summary>
    ''' Editing tax recomputes cess from tax plus surcharge and then the total.
    ''' </summary>
    Private Sub txtTax_TextChanged(Sender As Object, e As EventArgs) Handles txtTax.TextChanged
        blnUpdate = True
        ' The assessment years are compared as strings, which orders correctly only while every
        ' year keeps the fixed "YYYY-YYYY" form. The first matching Case wins, so the 4% test must
        ' stay above the 3% one. Years before "2005-2006" match no case and keep their cess.
        Select Case cboAssessmentYear.Text
            Case Is >= "2019-2020"
                ' Example: year "2020-2021", tax 10000 and surcharge 500 give 10500 × 0.04 = 420.
                ' Math.Round rounds halves to even. Assigning cess also fires the shared
                ' txtPenalty_TextChanged handler, which recomputes the total once before the next
                ' line does it again.
                txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.04) '03/03/2017
            Case Is >= "2008-2009"
                txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.03)
            Case "2005-2006", "2006-2007", "2007-2008"
                txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.02)
        End Select
        ' The total sums the six boxes through Val, so blank or non-numeric boxes count as 0. The
        ' addition is numeric before the result is turned back into text.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtSurcharge.Text) + Val(txtEducationcess.Text) + Val(txtPenalty.Text) + Val(txtOther.Text) + Val(txtInterest.Text)

    End Sub

    Private Sub txtSurcharge_Enter(Sender As Object, e As EventArgs) Handles txtSurcharge.Enter
        txtSurcharge.SelectAll()
    End Sub

    Private Sub txtSurcharge_GotFocus(Sender As Object, e As EventArgs) Handles txtSurcharge.GotFocus
        SetBackSetting(txtSurcharge)
    End Sub

    Private Sub txtSurcharge_LostFocus(Sender As Object, e As EventArgs) Handles txtSurcharge.LostFocus
        Call RestoreBackSetting(txtSurcharge)
    End Sub

    ''' <summary>
    ''' Editing surcharge recomputes cess and total the same way as tax, but through an If chain.
    ''' </summary>
    Private Sub txtSurcharge_TextChanged(Sender As Object, e As EventArgs) Handles txtSurcharge.TextChanged
        blnUpdate = True
        ' Here any year string that sorts at or below "2007-2008", including years before
        ' "2005-2006", gets 2%, whereas the tax handler leaves such years unchanged.
        If cboAssessmentYear.Text <= "2007-2008" Then
            txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.02)
        ElseIf cboAssessmentYear.Text >= "2019-2020" Then
            txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.04) '03/03/2017
        ElseIf cboAssessmentYear.Text >= "2008-2009" Then
            txtEducationcess.Text = System.Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.03)
        End If
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtSurcharge.Text) + Val(txtEducationcess.Text) + Val(txtPenalty.Text) + Val(txtOther.Text) + Val(txtInterest.Text)
    End Sub

    Private Sub txtPenalty_Enter(Sender As Object, e As EventArgs) Handles txtPenalty.Enter
        txtPenalty.SelectAll()
    End Sub

    Private Sub txtPenalty_GotFocus(Sender As Object, e As EventArgs) Handles txtPenalty.GotFocus
        SetBackSetting(txtPenalty)
    End Sub

    Private Sub txtPenalty_LostFocus(Sender As Object, e As EventArgs) Handles txtPenalty.LostFocus
        Call RestoreBackSetting(txtPenalty)
    End Sub

    ''' <summary>
    ''' This handler also runs on cess changes, so every cess recomputation by the tax or surcharge
    ''' handlers passes through it.
    ''' </summary>
    Private Sub txtPenalty_TextChanged(Sender As Object, e As EventArgs) Handles txtPenalty.TextChanged, txtEducationcess.TextChanged, txtInterest.TextChanged, txtOther.TextChanged
        blnUpdate = True
        ' A change of penalty, cess, interest or other recomputes only the total. The cess depends
        ' on tax and surcharge alone.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtSurcharge.Text) + Val(txtEducationcess.Text) + Val(txtPenalty.Text) + Val(txtOther.Text) + Val(txtInterest.Text)
    End Sub

    Private Sub txtAddress1_Enter(Sender As Object, e As EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub

    Private Sub txtAddress2_Enter(Sender As Object, e As EventArgs) Handles txtAddress2.Enter
        txtAddress2.SelectAll()
    End Sub

    Private Sub txtBSRCode_Enter(Sender As Object, e As EventArgs) Handles txtBSRCode.Enter
        txtBSRCode.SelectAll()
    End Sub

    Private Sub txtChallanNo_Enter(Sender As Object, e As EventArgs) Handles txtChallanNo.Enter
        txtChallanNo.SelectAll()
    End Sub

    Private Sub txtChequeNo_Enter(Sender As Object, e As EventArgs) Handles txtChequeNo.Enter
        txtChequeNo.SelectAll()
    End Sub

    Private Sub txtEducationcess_Enter(Sender As Object, e As EventArgs) Handles txtEducationcess.Enter
        txtEducationcess.SelectAll()
    End Sub

    Private Sub txtInstallmentNo_Enter(Sender As Object, e As EventArgs) Handles txtInstallmentNo.Enter
        txtInstallmentNo.SelectAll()
    End Sub

    Private Sub txtInterest_Enter(Sender As Object, e As EventArgs) Handles txtInterest.Enter
        txtInterest.SelectAll()
    End Sub

    Private Sub txtname_Enter(Sender As Object, e As EventArgs) Handles txtname.Enter
        txtname.SelectAll()
    End Sub

    Private Sub txtOther_Enter(Sender As Object, e As EventArgs) Handles txtOther.Enter
        txtOther.SelectAll()
    End Sub

    Private Sub txtPan_Enter(Sender As Object, e As EventArgs) Handles txtPan.Enter
        txtPan.SelectAll()
    End Sub

    Private Sub txtTotalPayment_Enter(Sender As Object, e As EventArgs) Handles txtTotalPayment.Enter
        txtTotalPayment.SelectAll()
    End Sub

    Private Sub txtAddress1_GotFocus(Sender As Object, e As EventArgs) Handles txtAddress1.GotFocus
        SetBackSetting(txtAddress1)
    End Sub

    Private Sub txtAddress1_LostFocus(Sender As Object, e As EventArgs) Handles txtAddress1.LostFocus
        Call RestoreBackSetting(txtAddress1)
    End Sub

    Private Sub txtPan_GotFocus(Sender As Object, e As EventArgs) Handles txtPan.GotFocus
        SetBackSetting(txtPan)
    End Sub

    Private Sub txtPan_LostFocus(Sender As Object, e As EventArgs) Handles txtPan.LostFocus
        Call RestoreBackSetting(txtPan)
    End Sub

    ''' <summary>
    ''' One handler flags blnUpdate for all fields that do not feed the cess or total. It includes
    ''' txtTotalPayment, so a recomputed total also sets the flag.
    ''' </summary>
    Private Sub txtPan_TextChanged(Sender As Object, e As EventArgs) Handles txtPan.TextChanged, txtAddress1.TextChanged, txtAddress2.TextChanged, txtBSRCode.TextChanged, txtChallanNo.TextChanged, txtChequeNo.TextChanged, txtInstallmentNo.TextChanged, txtTotalPayment.TextChanged, txtname.TextChanged, cboDrawnBank.TextChanged, cboPaymentBank.TextChanged, mskChallanDate.TextChanged, mskDateOfCheque.TextChanged, mskDateOfPayment.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtAddress2_GotFocus(Sender As Object, e As EventArgs) Handles txtAddress2.GotFocus
        SetBackSetting(txtAddress2)
    End Sub

    Private Sub txtAddress2_LostFocus(Sender As Object, e As EventArgs) Handles txtAddress2.LostFocus
        Call RestoreBackSetting(txtAddress2)
    End Sub

    Private Sub txtBSRCode_GotFocus(Sender As Object, e As EventArgs) Handles txtBSRCode.GotFocus
        SetBackSetting(txtBSRCode)
    End Sub

    Private Sub txtBSRCode_LostFocus(Sender As Object, e As EventArgs) Handles txtBSRCode.LostFocus
        Call RestoreBackSetting(txtBSRCode)
    End Sub

    Private Sub txtChallanNo_GotFocus(Sender As Object, e As EventArgs) Handles txtChallanNo.GotFocus
        SetBackSetting(txtChallanNo)
    End Sub

    Private Sub txtChallanNo_LostFocus(Sender As Object, e As EventArgs) Handles txtChallanNo.LostFocus
        Call RestoreBackSetting(txtChallanNo)
    End Sub

    Private Sub txtChequeNo_GotFocus(Sender As Object, e As EventArgs) Handles txtChequeNo.GotFocus
        SetBackSetting(txtChequeNo)
    End Sub

    Private Sub txtChequeNo_LostFocus(Sender As Object, e As EventArgs) Handles txtChequeNo.LostFocus
        Call RestoreBackSetting(txtChequeNo)
    End Sub

    Private Sub txtEducationcess_GotFocus(Sender As Object, e As EventArgs) Handles txtEducationcess.GotFocus
        SetBackSetting(txtEducationcess)
    End Sub

    ''' <summary>
    ''' Restricts penalty, interest, cess and tax to digits. Surcharge and other are not covered by
    ''' this handler.
    ''' </summary>
    Private Sub txtEducationcess_KeyPress(sender As Object, e As KeyPressEventArgs) _
Handles txtPenalty.KeyPress, txtInterest.KeyPress, txtEducationcess.KeyPress, txtTax.KeyPress
        ' Under Option Strict Off, Asc(0) and Asc(9) convert the numbers to "0" and "9", so only
        ' the characters '0' to '9' and control keys such as Backspace pass. A decimal point or
        ' minus sign is replaced with a null character.
        If (Asc(e.KeyChar) < Asc(0) Or Asc(e.KeyChar) > Asc(9)) And Not Char.IsControl(e.KeyChar) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtEducationcess_LostFocus(Sender As Object, e As EventArgs) Handles txtEducationcess.LostFocus
        Call RestoreBackSetting(txtEducationcess)
    End Sub

    Private Sub txtInstallmentNo_GotFocus(Sender As Object, e As EventArgs) Handles txtInstallmentNo.GotFocus
        SetBackSetting(txtInstallmentNo)
    End Sub

    Private Sub txtInstallmentNo_LostFocus(Sender As Object, e As EventArgs) Handles txtInstallmentNo.LostFocus
        Call RestoreBackSetting(txtInstallmentNo)
    End Sub

    ' Challan 280 Changes END 20113009
End Class
