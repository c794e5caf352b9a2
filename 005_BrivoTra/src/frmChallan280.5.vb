' Handles the challan 280 screen's buttons and field events, and turns a state name and an
' assessment year into codes. A challan is chosen from cboChallanList1, whose item text carries
' the year and the id. The id is kept in the shared intChallanId, which save and delete then use.
' Preview, print, cheque printing and e-payment go ahead only when a module flag is on or the
' trial has not expired, and print and preview fill the shared crChallan280 before another form
' shows it. Database steps share StrSql, sqlCmdTPForms and the connection cnTpForms, and the
' handlers that use the first two set them back to Nothing when they finish.
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the name after UCase, so case does not matter, but spacing and spelling must match a
    ''' case exactly. Each listed name gives a two-digit code string. The result starts empty but
    ''' every path sets it, so a caller always gets a code.
    ''' </summary>
    Function EncodeStateForEpayment2(strState As String) As String
        EncodeStateForEpayment2 = ""
        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
                EncodeStateForEpayment2 = "03"
            Case "ANDHRA PRADESH"
                EncodeStateForEpayment2 = "02"
            Case "ARUNACHAL PRADESH"
                EncodeStateForEpayment2 = "04"
            Case "ASSAM"
                EncodeStateForEpayment2 = "05"
            Case "BIHAR"
                EncodeStateForEpayment2 = "06"
            Case "CHANDIGARH"
                EncodeStateForEpayment2 = "07"
            Case "DADRA AND NAGAR HAVELI"
                EncodeStateForEpayment2 = "09"
            Case "DAMAN AND DIU"
                EncodeStateForEpayment2 = "11"
            Case "DELHI"
                EncodeStateForEpayment2 = "10"
            Case "GOA"
                EncodeStateForEpayment2 = "12"
            Case "GUJARAT"
                EncodeStateForEpayment2 = "13"
            Case "HARYANA"
                EncodeStateForEpayment2 = "14"
            Case "HIMACHAL PRADESH"
                EncodeStateForEpayment2 = "15"
            Case "JAMMU AND KASHMIR"
                EncodeStateForEpayment2 = "16"
            Case "KARNATAKA"
                EncodeStateForEpayment2 = "18"
            Case "KERALA"
                EncodeStateForEpayment2 = "19"
            Case "LAKHSWADEEP"
                EncodeStateForEpayment2 = "20"
            Case "MADHYA PRADESH"
                EncodeStateForEpayment2 = "21"
            Case "MAHARASHTRA"
                EncodeStateForEpayment2 = "22"
            Case "MANIPUR"
                EncodeStateForEpayment2 = "23"
            Case "MEGHALAYA"
                EncodeStateForEpayment2 = "24"
            Case "MIZORAM"
                EncodeStateForEpayment2 = "25"
            Case "NAGALAND"
                EncodeStateForEpayment2 = "26"
            Case "ORISSA"
                EncodeStateForEpayment2 = "27"
            Case "PONDICHERRY"
                EncodeStateForEpayment2 = "28"
            Case "PUNJAB"
                EncodeStateForEpayment2 = "29"
            Case "RAJASTHAN"
                EncodeStateForEpayment2 = "30"
            Case "SIKKIM"
                EncodeStateForEpayment2 = "31"
            Case "TAMILNADU"
                EncodeStateForEpayment2 = "32"
            Case "TRIPURA"
                EncodeStateForEpayment2 = "33"
            Case "UTTAR PRADESH"
                EncodeStateForEpayment2 = "34"
            Case "WEST BENGAL"
                EncodeStateForEpayment2 = "36"
            ' Both spellings are accepted and give the same code.
            Case "CHHATTISGARH", "CHHATISHGARH"
                EncodeStateForEpayment2 = "08"
            Case "UTTARANCHAL"
                EncodeStateForEpayment2 = "35"
            Case "JHARKHAND"
                EncodeStateForEpayment2 = "17"
            Case "OTHERS"
                EncodeStateForEpayment2 = "99"
            ' An empty or unknown name falls here and gets the same "99" as "OTHERS".
            Case Else
                EncodeStateForEpayment2 = "99"
        End Select
    End Function

    ''' <summary>
    ''' Maps a year string to its position counting back from 2023-2024. That year is 1 and each
    ''' earlier year adds one, so 2015-2016 gives 9 and 1999-2000 gives 25. The match is exact on
    ''' the text, so a short form such as "2023-24", or any year outside the list, leaves the
    ''' initial 0.
    ''' </summary>
    Function GetAYIndex(strChallanAY As String) As Long
        GetAYIndex = 0
        Select Case strChallanAY
            Case "2023-2024"
                GetAYIndex = 1
            Case "2022-2023"
                GetAYIndex = 2
            Case "2021-2022"
                GetAYIndex = 3
            Case "2020-2021"
                GetAYIndex = 4
            Case "2019-2020"
                GetAYIndex = 5
            Case "2018-2019"
                GetAYIndex = 6
            Case "2017-2018"
                GetAYIndex = 7
            Case "2016-2017"
                GetAYIndex = 8
            Case "2015-2016"
                GetAYIndex = 9
            Case "2014-2015"
                GetAYIndex = 10
            Case "2013-2014"
                GetAYIndex = 11
            Case "2012-2013"
                GetAYIndex = 12
            Case "2011-2012"
                GetAYIndex = 13
            Case "2010-2011"
                GetAYIndex = 14
            Case "2009-2010"
                GetAYIndex = 15
            Case "2008-2009"
                GetAYIndex = 16
            Case "2007-2008"
                GetAYIndex = 17
            Case "2006-2007"
                GetAYIndex = 18
            Case "2005-2006"
                GetAYIndex = 19
            Case "2004-2005"
                GetAYIndex = 20
            Case "2003-2004"
                GetAYIndex = 21
            Case "2002-2003"
                GetAYIndex = 22
            Case "2001-2002"
                GetAYIndex = 23
            Case "2000-2001"
                GetAYIndex = 24
            Case "1999-2000"
                GetAYIndex = 25
        End Select
    End Function

    ''' <summary>
    ''' Each button's hover and leave handlers run the shared effects of frmAttaindenceRegForm only
    ''' when the colour theme is on; with it off they do nothing.
    ''' </summary>
    Private Sub butClose_MouseHover(sender As Object, e As EventArgs) Handles butClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butClose)
        End If
    End Sub

    ''' <summary>
    ''' The leave handler calls the matching method that undoes the hover effect, so each button has
    ''' both halves wired.
    ''' </summary>
    Private Sub butClose_MouseLeave(sender As Object, e As EventArgs) Handles butClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butClose)
        End If
    End Sub

    Private Sub butDelete_MouseHover(sender As Object, e As EventArgs) Handles butDelete.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butDelete)
        End If
    End Sub

    Private Sub butDelete_MouseLeave(sender As Object, e As EventArgs) Handles butDelete.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butDelete)
        End If
    End Sub

    Private Sub butPreview_MouseHover(sender As Object, e As EventArgs) Handles butPreview.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butPreview)
        End If
    End Sub

    Private Sub butPreview_MouseLeave(sender As Object, e As EventArgs) Handles butPreview.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butPreview)
        End If
    End Sub

    Private Sub butPrint_MouseHover(sender As Object, e As EventArgs) Handles butPrint.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butPrint)
        End If
    End Sub

    Private Sub butPrint_MouseLeave(sender As Object, e As EventArgs) Handles butPrint.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butPrint)
        End If
    End Sub

    Private Sub butSave_MouseHover(sender As Object, e As EventArgs) Handles butSave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butSave)
        End If
    End Sub

    Private Sub butSave_MouseLeave(sender As Object, e As EventArgs) Handles butSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butSave)
        End If
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnNew)
        End If
    End Sub

    Private Sub btnNew_MouseLeave(sender As Object, e As EventArgs) Handles btnNew.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnNew)
        End If
    End Sub

    ''' <summary>
    ''' The e-payment button follows the same hover and leave pattern as the other buttons.
    ''' </summary>
    Private Sub btnEPayment_MouseHover(sender As Object, e As EventArgs) Handles btnEPayment.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnEPayment)
        End If
    End Sub

    Private Sub btnEPayment_MouseLeave(sender As Object, e As EventArgs) Handles btnEPayment.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnEPayment)
        End If
    End Sub

    Private Sub butPrintCheque_MouseHover(sender As Object, e As EventArgs) Handles butPrintCheque.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butPrintCheque)
        End If
    End Sub

    Private Sub butPrintCheque_MouseLeave(sender As Object, e As EventArgs) Handles butPrintCheque.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butPrintCheque)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the challan chosen in the list. The fields are cleared first so nothing from the
    ''' previous challan remains, and then the id and year are read from the item text.
    ''' </summary>
    Private Sub cboChallanList1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboChallanList1.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With no item selected, as after the list is emptied, nothing is loaded; the Finally
            ' block still runs and sets the cursor back.
            If cboChallanList1.SelectedIndex = -1 Then
                Exit Sub
            End If

            ResetChallan()

            Dim strChallanInfo(5) As String
            ' Split replaces the array declared above with one sized by the number of separators,
            ' so an item with fewer than five fields fails at index 4 and the error is logged.
            strChallanInfo = Split(cboChallanList1.Text, "|")

            ' For a text such as "2023-2024 | ... | 42" the id becomes 42 and "2023-2024" is
            ' passed to LoadChallan; the id is set before the load starts.
            intChallanId = CLng(strChallanInfo(4).ToString.Trim)
            LoadChallan(strChallanInfo(0).ToString.Trim)

        Catch exp As Exception
            LogError(exp.Message, "cboChallanList1_SelectedIndexChanged", True)
        Finally
            ' The shared SQL text and command are cleared and the reader closed whether the load
            ' worked or failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            ' The fields are cleared before a new id is generated, so the new challan starts
            ' empty. ResetChallan clears blnNewChallan, so it is set again afterwards.
            ResetChallan()
            GenrateChallanID()
            blnNewChallan = True
        Catch ex As Exception
            LogError(ex.Message, "btnNew_Click", True)
        End Try
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        ' An id of -1 means no challan is loaded or prepared on this screen.
        If intChallanId = -1 Then
            MsgBox("Press 'New' Button to prepare new challan then save.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The id check above is the only test made here; the saving itself is done in
        ' SaveChallan280.
        SaveChallan280()
    End Sub

    Private Sub butPreview_Click(sender As Object, e As EventArgs) Handles butPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Blocks only when none of the three module flags is on and the trial has expired; any
            ' one module flag lets the preview through.
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            ' A new report object is made on each click, so nothing from an earlier preview
            ' carries over.
            crChallan280 = New Challan280
            ' The margins are those frmPrint saves for this challan, in millimetres; Crystal
            ' Reports takes twips (about 56.7 to the millimetre).
            Dim pm As CrystalDecisions.Shared.PageMargins = crChallan280.PrintOptions.PageMargins
            ' Val of an empty or non-numeric setting gives 0, so a missing setting leaves no
            ' margin; a setting of 10 gives 567 twips.
            pm.topMargin = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Top Margin")) * 56.7
            pm.leftMargin = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Left Margin")) * 56.7
            PopulateChallan280ForPreview()
            ' The margins are applied after the report is filled, using the values set on pm
            ' above.
            crChallan280.PrintOptions.ApplyPageMargins(pm)

            ' The preview form shows this report object, filled with the values on screen at the
            ' time of the click.
            frmRepPreview.crsReportViewer.ReportSource = crChallan280
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub butPrint_Click(sender As Object, e As EventArgs) Handles butPrint.Click
        Try
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            Dim frmChallanPrint As New frmPrint
            ' A fresh report is filled on each click, as in preview, but no margins are set here.
            crChallan280 = New Challan280
            PopulateChallan280ForPreview()
            ' frmPrint prints the report filled above, with the settings it keeps for this form.
            bytePrintForm = Print_Forms.Challan_280
            frmChallanPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPrint_Click", True)
        End Try
    End Sub

    Private Sub butPrintCheque_Click(sender As Object, e As EventArgs) Handles butPrintCheque.Click
        Try
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            ' The name and total are copied as text into the cheque form without any checks, so an
            ' empty total reaches it empty.
            frmChqPrintingForm.txtClientName.Text = txtname.Text
            frmChqPrintingForm.txtAmountInFig.Text = txtTotalPayment.Text
            frmChqPrintingForm.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPrintCheque_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' As challan 281's e-payment: past the trial gate, the tax payment page opens inside
    ''' frmWebBrowser for the challan on screen, which needs a PAN and an amount.
    ''' </summary>
    Private Sub btnEPayment_Click(sender As Object, e As EventArgs) Handles btnEPayment.Click
        Try
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            ' Val turns an empty or non-numeric amount into 0, so such an amount stops here, as
            ' does a PAN made only of spaces.
            If Trim(txtPan.Text) = "" Or Val(txtTotalPayment.Text) <= 0 Then
                MsgBox("Give the PAN and the amount of this challan to pay it online.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The browser form is shown and brought forward before navigating, so the page loads
            ' where the user can see it.
            frmWebBrowser.Show()
            frmWebBrowser.BringToFront()
            frmWebBrowser.WebBrowser1.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/e-pay-tax-prelogin/user-details")
        Catch ex As Exception
            LogError(ex.Message, "btnEPayment_Click", True)
        End Try
    End Sub

    Private Sub butDelete_Click(sender As Object, e As EventArgs) Handles butDelete.Click
        Try
            ' Without a selection there is no id or year to delete by.
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub
            If MsgBox("This will delete the selected Challan for - " & txtname.Text & " for A.Y. " & cboAssessmentYear.Text & vbCrLf & "Do you want to continue.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            ' The list text is "AY | date | type | total | id": the year starts field 0 and the id
            ' is field 4, as cboChallanList1_SelectedIndexChanged reads them.
            Dim strToken() As String = Split(cboChallanList1.Text, "|")
            ' The delete is limited to the id, the current assessee and the year, so a row of
            ' another assessee or year is left untouched.
            StrSql = "Delete From [Challan] Where ChallanID=@ChallanID And AssesseeNo=@AssesseeNo And AY=@AY"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", CLng(strToken(4).Trim))
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' Only the first four characters of the year are matched against AY, so "2023-2024"
            ' gives "2023".
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strToken(0).Trim, 4))
            sqlCmdTPForms.ExecuteNonQuery()
            ' The fields are cleared before the item is removed. Selecting index 0 afterwards
            ' raises SelectedIndexChanged, which loads the first remaining challan, while an
            ' emptied list leaves the fields blank.
            ResetChallan()
            cboChallanList1.Items.RemoveAt(cboChallanList1.SelectedIndex)
            If cboChallanList1.Items.Count > 0 Then
                cboChallanList1.SelectedIndex = 0
            End If
            ' Clearing the fields is no edit to offer for saving.
            blnUpdate = False
        Catch ex As Exception
            LogError(ex.Message, "butDelete_Click", True)
        Finally
            ' Only the SQL text and command are cleared here, because a delete opens no reader.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub butClose_Click(sender As Object, e As EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub optadvetax_Click(sender As Object, e As EventArgs) Handles optadvetax.Click
        blnUpdate = True
        ' Advance tax is paid in installments, numbered from the challan date.
        SetAdvTaxInstallmentNo()
    End Sub

    Private Sub optSATax_Click(sender As Object, e As EventArgs) Handles optSATax.Click, optSurtax.Click, optRegularAssTax.Click, optTaxOnCompany.Click, optDomesticCompTax.Click, optDistributedIncomTax.Click
        ' A changed type of payment or tax is an edit to offer for saving.
        blnUpdate = True
    End Sub

    Private Sub cboAssessmentYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        ' The load fills the list for its own year, so the list is only rebuilt for a later change.
        If cboAssessmentYear.SelectedIndex <> -1 And blnFormLoadInprogress = False Then
            LoadChallnForAssessee()
        End If
    End Sub

    Private Sub cboAssessmentYear_TextChanged(sender As Object, e As EventArgs) Handles cboAssessmentYear.TextChanged
        ' The cess rate follows the assessment year, so the cess and total are worked out again.
        txtTax_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value in any of these three combo
    ''' boxes. The cast holds because only combo boxes are wired to this handler.
    ''' </summary>
    Private Sub cboAssessmentYear_Enter(sender As Object, e As EventArgs) Handles cboAssessmentYear.Enter, cboDrawnBank.Enter, cboPaymentBank.Enter
        CType(sender, ComboBox).SelectAll()
    End Sub

    ''' <summary>
    ''' The three masked date boxes get the same select-all on entry.
    ''' </summary>
    Private Sub mskChallanDate_Enter(sender As Object, e As EventArgs) Handles mskChallanDate.Enter, mskDateOfCheque.Enter, mskDateOfPayment.Enter
        CType(sender, MaskedTextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Every key typed in the three date boxes goes to GetCustomDate together with the box itself,
    ''' so all three share one date-entry rule.
    ''' </summary>
    Private Sub mskChallanDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskChallanDate.KeyPress, mskDateOfCheque.KeyPress, mskDateOfPayment.KeyPress
        GetCustomDate(sender, e.KeyChar)
    End Sub

    Private Sub cboAssessmentYear_GotFocus(sender As Object, e As EventArgs) Handles cboAssessmentYear.GotFocus, cboDrawnBank.GotFocus, cboPaymentBank.GotFocus, mskChallanDate.GotFocus, mskDateOfCheque.GotFocus, mskDateOfPayment.GotFocus, txtInterest.GotFocus, txtOther.GotFocus, txtTotalPayment.GotFocus, txtname.GotFocus
        ' Each field highlighted here is restored by RestoreBackSetting when it loses focus.
        SetBackSetting(CType(sender, Control))
    End Sub

    Private Sub cboAssessmentYear_LostFocus(sender As Object, e As EventArgs) Handles cboAssessmentYear.LostFocus, cboDrawnBank.LostFocus, cboPaymentBank.LostFocus, mskChallanDate.LostFocus, mskDateOfCheque.LostFocus, mskDateOfPayment.LostFocus, txtInterest.LostFocus, txtOther.LostFocus, txtTotalPayment.LostFocus, txtname.LostFocus
        ' The highlight is restored for each of these controls before the check below. "Is"
        ' compares the object itself, so only the challan date box can reset the installment.
        RestoreBackSetting(CType(sender, Control))
        ' The advance-tax installment follows the challan date.
        If sender Is mskChallanDate And optadvetax.Checked = True Then
            SetAdvTaxInstallmentNo()
        End If
    End Sub
End Class
