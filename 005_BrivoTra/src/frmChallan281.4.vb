' Builds the preview of a tax payment challan and keeps its amount boxes consistent while the user
' types. PopulateChallan282ForPreview copies form values into named text fields of the
' crChallan281 report and formats the amounts. It also breaks the rounded total into crore, lakh,
' thousand, hundred, ten and unit parts, each turned into words. The TextChanged handlers of the
' amount boxes set blnUpdate and recompute txtTotalPayment as the sum of seven boxes. The tax and
' surcharge handlers first recompute education cess at a rate picked by assessment year, and
' writing the cess raises that box's own handler in turn. The Enter, GotFocus and LostFocus
' handlers select a box's text on entry and pair SetBackSetting with RestoreBackSetting, so a
' box's look is restored when it loses focus.
Imports System
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrivoTra.TPFormMain


Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills the text fields of crChallan281 from the form for preview. Any exception stops the
    ''' fill at that point and is only logged, so the fields set before it keep their values.
    ''' </summary>
    Public Sub PopulateChallan282ForPreview()

        Dim arrcode() As String
        Dim popr As String
        Try
            ReDim arrcode(5)

            ' Only the first "|"-separated piece of the code combo is used, trimmed, and it feeds
            ' both txtCode and txtPayerCode.
            arrcode = Split(cboCode.Text, "|")

            SetCrText(crChallan281, "txtFileNo", txtFileno.Text)

            ' The two options are tested separately. The checked one puts the mark character in
            ' its own box and its label in txtPayerOnAccount. With neither checked, both fields
            ' keep whatever the report already held.
            If optCompanyDeductee.Checked = True Then
                SetCrText(crChallan281, "txtCompanies", "ü")
                SetCrText(crChallan281, "txtPayerOnAccount", "COMPANIES")
            End If
            If optNonCompanyDeductee.Checked = True Then
                SetCrText(crChallan281, "txtNonCompanies", "ü")
                SetCrText(crChallan281, "txtPayerOnAccount", "NON-Companies")
            End If

            SetCrText(crChallan281, "txtTan", txtTan.Text)
            SetCrText(crChallan281, "txtAssYear", cboAssessmentYear.Text)

            SetCrText(crChallan281, "txtPan", txtPan.Text)
            SetCrText(crChallan281, "txtName", UCase(txtName.Text))
            SetCrText(crChallan281, "txtAddress1", UCase(txtAddress1.Text))
            SetCrText(crChallan281, "txtaddress2", UCase(txtaddress2.Text))

            SetCrText(crChallan281, "txtCode", arrcode(0).ToString.Trim())

            ' When the barcode box is unchecked, both barcode fields carry the upper-cased TAN.
            ' When it is checked they are not set here.
            If chktanbarcode.Checked = False Then
                SetCrText(crChallan281, "txtTANBarCode", UCase(txtTan.Text))
                SetCrText(crChallan281, "txtBCTAN", UCase(txtTan.Text))
            End If

            ' Formats with no decimals and with digit grouping for display. Val reads empty text
            ' as 0, as the total calculation does.
            SetCrText(crChallan281, "txtIncomeTax", FormatNumber(Val(txtTax.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtFees", FormatNumber(Val(txtFees.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtSC", FormatNumber(Val(txtSurcharge.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtEduCess", FormatNumber(Val(txtEducationCess.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtInterest", FormatNumber(Val(txtInterest.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtPenalty", FormatNumber(Val(txtPenalty.Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtOthers", FormatNumber(Val(txtOthers.Text), 0, TriState.False, TriState.False, TriState.True))
            ' Unlike the other amounts, the total reaches FormatNumber without Val. Text that is
            ' not numeric, empty included, raises here, and the Catch then ends the fill before
            ' the words and payer fields are set.
            SetCrText(crChallan281, "txtTOtal", FormatNumber(txtTotalPayment.Text, 0, TriState.False, TriState.False, TriState.True))

            ' Digit grouping is off here because Val stops at the first comma, so a grouped
            ' "1,23,457" would read as 1. Formatting to 0 decimals also makes the total whole,
            ' e.g. 1234.6 becomes 1235, so each place below gets a whole count.
            lnTotalPayment = Val(FormatNumber(txtTotalPayment.Text, 0, TriState.False, TriState.False, TriState.False))

            'Partition of total Payment into Crores, Lacs, thousand, hundred, etc.
            If lnTotalPayment > 0 Then

                'Total Payment in words - coverted crore to units

                lnReminderTax = lnTotalPayment


                'Rightmost digits to Units, tens, hundreds, thousand, lacs, crores..



                'Crores
                lnTaxPartDigits = Int(lnReminderTax / 10000000)
                ' Trace for 1234567: crores 0, lakhs 12 (remainder 34567), thousands 34 (remainder
                ' 567), hundreds 5, tens 6, units 7. Crores have no upper cap, and a total under
                ' one crore leaves the crore fields untouched instead of writing "--" as the lower
                ' places do. A total of 0 or less skips all of this and leaves every word field
                ' unset.
                If lnTaxPartDigits > 0 Then


                    Dim lncrs As String

                    lncrs = AmtPartToWords(lnTaxPartDigits)
                    Dim crLpos As Integer
                    ' The words are split at the first space. The text before it goes to the "1"
                    ' field and the rest to the "2" field; with no space the whole text goes to
                    ' the "1" field and the "2" field is not set.
                    crLpos = InStr(1, lncrs, " ", CompareMethod.Text)
                    If crLpos <> 0 Then

                        SetCrText(crChallan281, "txtCrores1", Microsoft.VisualBasic.Left(lncrs, crLpos - 1))
                        SetCrText(crChallan281, "txtCrores2", Mid(lncrs, crLpos + 1))

                    Else
                        SetCrText(crChallan281, "txtCrores1", lncrs)
                    End If

                End If

                ' Removing the crore share leaves 0 to 9999999 for the lakh step. Each later step
                ' works on the remainder of the one before, so the order crore, lakh, thousand,
                ' hundred, ten, unit must stay.
                lnReminderTax = lnReminderTax - lnTaxPartDigits * 10000000

                'Lacs
                lnTaxPartDigits = Int(lnReminderTax / 100000)
                ' The lakh part is 0 to 99 here. Zero writes "--" into txtLacs1 only, leaving
                ' txtLacs2 as it was.
                If lnTaxPartDigits > 0 Then


                    Dim lnlacs As String
                    lnlacs = AmtPartToWords(lnTaxPartDigits)
                    Dim laLpos As Integer
                    ' Same first-space split as for crores.
                    laLpos = InStr(1, lnlacs, " ", CompareMethod.Text)
                    If laLpos <> 0 Then

                        SetCrText(crChallan281, "txtLacs1", Microsoft.VisualBasic.Left(lnlacs, laLpos - 1))
                        SetCrText(crChallan281, "txtLacs2", Mid(lnlacs, laLpos + 1))
                    Else
                        SetCrText(crChallan281, "txtLacs1", lnlacs)
                    End If

                Else
                    SetCrText(crChallan281, "txtLacs1", "--")
                End If
                lnReminderTax = lnReminderTax - lnTaxPartDigits * 100000

                'thousand 

                lnTaxPartDigits = Int(lnReminderTax / 1000)
                ' The thousand part is also 0 to 99, since whole lakhs were taken out above. It
                ' uses the same split and "--" rule as the lakh part.
                If lnTaxPartDigits > 0 Then


                    Dim lnthousands As String
                    lnthousands = AmtPartToWords(lnTaxPartDigits)
                    Dim thLpos As Integer
                    thLpos = InStr(1, lnthousands, " ", CompareMethod.Text)
                    If thLpos <> 0 Then

                        SetCrText(crChallan281, "txtThousand1", Microsoft.VisualBasic.Left(lnthousands, thLpos - 1))
                        SetCrText(crChallan281, "txtthousand2", Mid(lnthousands, thLpos + 1))
                    Else
                        SetCrText(crChallan281, "txtThousand1", lnthousands)
                    End If


                Else
                    SetCrText(crChallan281, "txtThousand1", "--")
                End If
                lnReminderTax = lnReminderTax - lnTaxPartDigits * 1000

                'hundred

                lnTaxPartDigits = Int(lnReminderTax / 100)
                ' Hundreds, tens and units are single digits 0 to 9, so their words go to one
                ' field each with no split.
                If lnTaxPartDigits > 0 Then
                    SetCrText(crChallan281, "txthundred", AmtPartToWords(lnTaxPartDigits))
                Else
                    SetCrText(crChallan281, "txthundred", "--")

                End If
                lnReminderTax = lnReminderTax - lnTaxPartDigits * 100

                'Tens
                lnTaxPartDigits = Int(lnReminderTax / 10)
                ' The tens value is the tens digit itself, e.g. 6 for 67, so AmtPartToWords
                ' receives 6 rather than 60.
                If lnTaxPartDigits > 0 Then

                    SetCrText(crChallan281, "txtTen", AmtPartToWords(lnTaxPartDigits))
                Else
                    SetCrText(crChallan281, "txtTen", "--")
                End If
                lnReminderTax = lnReminderTax - lnTaxPartDigits * 10

                'units
                If lnReminderTax > 0 Then
                    ' What is left after the tens step is 0 to 9.
                    SetCrText(crChallan281, "txtUnit", AmtPartToWords(lnReminderTax))
                Else
                    SetCrText(crChallan281, "txtUnit", "--")
                End If

            End If


            SetCrText(crChallan281, "txtChequeNo", txtChequeNo.Text)
            ' Dates that IsDate cannot read, such as a partly filled mask, print as empty text.
            SetCrText(crChallan281, "txtChqDate", IIf(IsDate(mskDateOfCheque.Text), mskDateOfCheque.Text, ""))
            SetCrText(crChallan281, "txtDrawnOn", cboDrawnBank.Text)

            SetCrText(crChallan281, "txtChallanDate", IIf(IsDate(mskChallanDate.Text), mskChallanDate.Text, ""))

            ' The in-words text comes from the raw total, not the rounded lnTotalPayment. If the
            ' total box is empty, popr stays Nothing and that is what txtpayerInWords receives.
            If Not txtTotalPayment.Text = "" Then
                popr = AmtToWords(Val(txtTotalPayment.Text)) & " only"
            End If

            SetCrText(crChallan281, "txtPayerTAN", txtTan.Text)
            SetCrText(crChallan281, "txtPayerName", UCase(txtName.Text))

            SetCrText(crChallan281, "txtpayerChequeNo", txtChequeNo.Text)
            ' The payer amount gets the total box text as typed, unformatted, unlike txtTOtal
            ' above.
            SetCrText(crChallan281, "txtPayerRs", txtTotalPayment.Text)
            SetCrText(crChallan281, "txtpayerInWords", popr)
            SetCrText(crChallan281, "txtPayerBankName", cboDrawnBank.Text)
            SetCrText(crChallan281, "txtPayerAY", cboAssessmentYear.Text)

            SetCrText(crChallan281, "txtPayerCode", arrcode(0).ToString.Trim())

        Catch ex As Exception
            ' Nothing is rethrown, so the caller cannot tell a partial fill from a complete one.
            LogError(ex.Message, "PopulateChallan282ForPreview", True)
        End Try

    End Sub
    ''' <summary>
    ''' Selecting all on entry lets a typed value replace the old one in full.
    ''' </summary>
    Private Sub txtTax_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Enter
        txtTax.SelectAll()
    End Sub

    Private Sub txtTax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.GotFocus
        ' SetBackSetting on focus and RestoreBackSetting on leave go in pairs for each box, as
        ' every box below follows.
        SetBackSetting(txtTax)
    End Sub

    Private Sub txtTax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.LostFocus
        RestoreBackSetting(txtTax)

    End Sub

    ''' <summary>
    ''' Cess is recomputed for every year. Years other than the two listed take it from the
    ''' surcharge handler.
    ''' </summary>
    Private Sub txtTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.TextChanged
        ' Any edit marks the form as changed through blnUpdate before the amounts are recomputed.
        blnUpdate = True
        ' Years match as exact text: "2007-2008" takes 2% and "2008-2009" 3% of tax plus
        ' surcharge. For example, 10000 + 1000 at 3% gives 330. Math.Round with no mode rounds a
        ' half to the even number.
        Select Case cboAssessmentYear.Text
            Case "2007-2008"
                txtEducationCess.Text = Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.02)
            Case "2008-2009"
                txtEducationCess.Text = Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.03)
            Case Else
                ' For other years the surcharge handler sets cess and total, and the total line
                ' below then runs again on the same inputs.
                txtSurcharge_TextChanged(sender, e)
        End Select

        ' Val reads each box up to its first non-numeric character and reads empty as 0, so a
        ' blank box adds nothing. Writing the cess above has already raised
        ' txtEducationCess_TextChanged when the text changed, so the total may be written more
        ' than once per keystroke.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)

    End Sub


    Private Sub txtSurcharge_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.Enter
        txtSurcharge.SelectAll()
    End Sub

    Private Sub txtSurcharge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.GotFocus
        SetBackSetting(txtSurcharge)
    End Sub

    Private Sub txtSurcharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.LostFocus
        RestoreBackSetting(txtSurcharge)
    End Sub

    Private Sub txtSurcharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        blnUpdate = True
        ' Years are compared as text, which orders correctly only while they keep the "yyyy-yyyy"
        ' shape; for example, "2006-2007" sorts before "2007-2008". Empty year text sorts lowest
        ' and gets the 2% rate.
        If cboAssessmentYear.Text <= "2007-2008" Then
            txtEducationCess.Text = Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.02)
        ElseIf cboAssessmentYear.Text >= "2008-2009" And Val(txtSurcharge.Text) >= 0 Then

            ' From "2019-2020" onward the rate is 4%; tax 50000 with no surcharge gives 2000.
            ' Years from "2008-2009" up to that point use 3%.
            If cboAssessmentYear.Text >= "2019-2020" Then
                txtEducationCess.Text = Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Else
                txtEducationCess.Text = Math.Round((Val(txtTax.Text) + Val(txtSurcharge.Text)) * 0.03)
            End If
        Else
            ' Reached for a negative surcharge, or for year text that sorts between "2007-2008"
            ' and "2008-2009", such as "2008".
            txtEducationCess.Text = 0
        End If

        ' Same seven-box sum as the tax handler.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub

    Private Sub txtEducationCess_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEducationCess.Enter
        txtEducationCess.SelectAll()
    End Sub

    Private Sub txtEducationCess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEducationCess.GotFocus
        SetBackSetting(txtEducationCess)

    End Sub

    Private Sub txtEducationCess_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEducationCess.LostFocus
        RestoreBackSetting(txtEducationCess)
    End Sub



    Private Sub txtEducationCess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEducationCess.TextChanged
        blnUpdate = True
        ' A cess typed by hand updates the total here, but the next tax or surcharge edit
        ' overwrites it with the computed cess.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub



    Private Sub txtInterest_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.Enter
        txtInterest.SelectAll()
    End Sub

    Private Sub txtInterest_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.GotFocus
        SetBackSetting(txtInterest)

    End Sub

    Private Sub txtInterest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterest.KeyPress, txtEducationCess.KeyPress, _
         txtPenalty.KeyPress, txtOthers.KeyPress
        ' Asc(0) and Asc(9) convert the numbers to the characters "0" and "9", so only digits and
        ' control keys such as Backspace pass. The minus sign and decimal point are blocked in
        ' these four boxes.
        If (Asc(e.KeyChar) < Asc(0) Or Asc(e.KeyChar) > Asc(9)) And Not Char.IsControl(e.KeyChar) Then
            ' The rejected key is replaced with Chr(0); Handled is left unset.
            e.KeyChar = Chr(0)
        End If

    End Sub


    Private Sub txtInterest_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.LostFocus
        RestoreBackSetting(txtInterest)
    End Sub


    Private Sub txtInterest_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        blnUpdate = True
        ' Every amount box repeats the same seven-term sum, so adding or removing an amount box
        ' means changing each of these lines together.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub


    Private Sub txtPenalty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.Enter
        txtPenalty.SelectAll()
    End Sub

    Private Sub txtPenalty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.GotFocus
        SetBackSetting(txtPenalty)
    End Sub

    Private Sub txtPenalty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.LostFocus
        RestoreBackSetting(txtPenalty)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        blnUpdate = True
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub

    Private Sub txtOthers_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.Enter
        txtOthers.SelectAll()
    End Sub

    Private Sub txtOthers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.GotFocus
        SetBackSetting(txtOthers)
    End Sub

    Private Sub txtOthers_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.LostFocus
        RestoreBackSetting(txtOthers)
    End Sub

    Private Sub txtOthers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.TextChanged
        blnUpdate = True
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub

    ''' <summary>
    ''' The text boxes from here on get the same select-all on entry as the amount boxes.
    ''' </summary>
    Private Sub txtAddress1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub

    Private Sub txtaddress2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddress2.Enter
        txtaddress2.SelectAll()
    End Sub

    Private Sub txtBSRCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBSRCode.Enter
        txtBSRCode.SelectAll()
    End Sub

    Private Sub txtChallanNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.Enter
        txtChallanNo.SelectAll()
    End Sub

    Private Sub txtChequeNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChequeNo.Enter
        txtChequeNo.SelectAll()
    End Sub

    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    Private Sub txtPan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPan.Enter
        txtPan.SelectAll()
    End Sub

    Private Sub txtTan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTan.Enter
        txtTan.SelectAll()
    End Sub

    Private Sub txtTotalPayment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.Enter
        txtTotalPayment.SelectAll()
    End Sub
    ''' <summary>
    ''' The address, BSR code and challan number boxes use the same focus colouring pair as the
    ''' amount boxes.
    ''' </summary>
    Private Sub txtAddress1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.GotFocus
        SetBackSetting(txtAddress1)
    End Sub

    Private Sub txtAddress1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.LostFocus
        RestoreBackSetting(txtAddress1)
    End Sub
    Private Sub txtaddress2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddress2.GotFocus
        SetBackSetting(txtaddress2)
    End Sub

    Private Sub txtaddress2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddress2.LostFocus
        RestoreBackSetting(txtaddress2)
    End Sub
    Private Sub txtBSRCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBSRCode.GotFocus
        SetBackSetting(txtBSRCode)
    End Sub

    Private Sub txtBSRCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBSRCode.LostFocus
        RestoreBackSetting(txtBSRCode)
    End Sub
    Private Sub txtChallanNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.GotFocus
        SetBackSetting(txtChallanNo)
    End Sub
End Class
