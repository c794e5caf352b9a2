' Handles the events of the challan 281 form. Entry fields are highlighted while they have focus,
' the date masks pass each keystroke to GetCustomDate, and edits to the listed text and date
' fields set the blnUpdate flag. New Challan clears the form and generates an ID. Save needs a
' valid challan date and a non-zero intChallanId before it calls SaveChallan281, and Delete
' removes the challan picked in cboChallanList1 from the Challan table. Preview, print, cheque
' printing and e-payment first pass the same licence check, then hand the form's data to other
' forms or to the crChallan281 report. StrSql and sqlCmdTPForms are shared fields that the SQL
' handlers clear when they finish.
Imports System.Windows.Forms.Form
Imports System.Data.SqlClient

Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls RestoreBackSetting when focus leaves the field, undoing the highlight a GotFocus
    ''' handler applies with SetBackSetting.
    ''' </summary>
    Private Sub txtChallanNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.LostFocus
        RestoreBackSetting(txtChallanNo)
    End Sub

    ''' <summary>
    ''' Each GotFocus handler below calls SetBackSetting, and its LostFocus partner calls
    ''' RestoreBackSetting on the same control, so a field looks different only while it holds
    ''' focus.
    ''' </summary>
    Private Sub txtChequeNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChequeNo.GotFocus
        SetBackSetting(txtChequeNo)
    End Sub

    Private Sub txtChequeNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChequeNo.LostFocus
        RestoreBackSetting(txtChequeNo)
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        SetBackSetting(txtName)
    End Sub

    Private Sub txtName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        RestoreBackSetting(txtName)
    End Sub

    Private Sub txtPan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPan.GotFocus
        SetBackSetting(txtPan)
    End Sub

    Private Sub txtPan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPan.LostFocus
        RestoreBackSetting(txtPan)
    End Sub

    Private Sub txtTan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTan.GotFocus
        SetBackSetting(txtTan)
    End Sub

    Private Sub txtTan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTan.LostFocus
        RestoreBackSetting(txtTan)
    End Sub

    Private Sub txtTotalPayment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.GotFocus
        SetBackSetting(txtTotalPayment)
    End Sub

    Private Sub txtTotalPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.LostFocus
        RestoreBackSetting(txtTotalPayment)
    End Sub

    Private Sub mskChallanDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskChallanDate.GotFocus
        SetBackSetting(mskChallanDate)
    End Sub

    ''' <summary>
    ''' Passes each typed character, with the masked box, to GetCustomDate. The other two date boxes
    ''' do the same, so date-entry behaviour is kept in that one helper.
    ''' </summary>
    Private Sub mskChallanDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskChallanDate.KeyPress
        GetCustomDate(mskChallanDate, e.KeyChar)
    End Sub

    Private Sub mskChallanDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskChallanDate.LostFocus
        RestoreBackSetting(mskChallanDate)
    End Sub

    Private Sub mskDateOfCheque_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfCheque.GotFocus
        SetBackSetting(mskDateOfCheque)
    End Sub

    Private Sub mskDateOfCheque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateOfCheque.KeyPress
        GetCustomDate(mskDateOfCheque, e.KeyChar)
    End Sub

    Private Sub mskDateOfCheque_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfCheque.LostFocus
        RestoreBackSetting(mskDateOfCheque)
    End Sub

    Private Sub mskDateOfPayment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfPayment.GotFocus
        SetBackSetting(mskDateOfPayment)
    End Sub

    Private Sub mskDateOfPayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateOfPayment.KeyPress
        GetCustomDate(mskDateOfPayment, e.KeyChar)
    End Sub

    Private Sub mskDateOfPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfPayment.LostFocus
        RestoreBackSetting(mskDateOfPayment)
    End Sub

    Private Sub cboAssessmentYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.GotFocus
        SetBackSetting(cboAssessmentYear)
    End Sub

    Private Sub cboAssessmentYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.LostFocus
        RestoreBackSetting(cboAssessmentYear)
    End Sub


    '''--------------------------------------------------------------------------------
    '''**Code added on 17-02-2010 to implement the Modified flag** 
    '''--------------------------------------------------------------------------------

    Private Sub txtTan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTan.TextChanged
        ' TextChanged fires whether the text is typed or assigned in code, so setting a field from
        ' code also sets blnUpdate.
        blnUpdate = True
    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtaddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddress2.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtBSRCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBSRCode.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtChallanNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtChequeNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChequeNo.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtTotalPayment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.TextChanged
        blnUpdate = True
    End Sub

    Private Sub mskChallanDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskChallanDate.TextChanged
        blnUpdate = True
    End Sub

    Private Sub mskDateOfCheque_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfCheque.TextChanged
        blnUpdate = True
    End Sub

    Private Sub mskDateOfPayment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateOfPayment.TextChanged
        blnUpdate = True
    End Sub
    '''--------------------------------------------------------------------------------
    '''**Code changes end on 17-02-2010** 
    '''--------------------------------------------------------------------------------

    Private Sub optCompanyDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCompanyDeductee.Click
        ' Each click clears the other option, which keeps the company and non-company choices
        ' exclusive. Setting Checked in code does not raise Click, so the two handlers cannot call
        ' each other in a loop.
        optNonCompanyDeductee.Checked = False
    End Sub

    Private Sub optNonCompanyDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNonCompanyDeductee.Click
        optCompanyDeductee.Checked = False
    End Sub

    Private Sub chkPayebleTaxpayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPayebleTaxpayer.Click
        ' The two check boxes follow the same pairing: a click on one unchecks the other, so at
        ' most one stays checked after any click.
        chkRegularAssessment.Checked = False
    End Sub

    Private Sub chkRegularAssessment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegularAssessment.Click
        chkPayebleTaxpayer.Checked = False
    End Sub

    Private Sub btnPrepareNewChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrepareNewChallan.Click
        ' ResetChallan runs before GenrateChallanID, so the fields are cleared before the new ID
        ' is produced. blnNewChallan is set only if both calls finish without throwing.
        Try
            ResetChallan()
            GenrateChallanID()
            blnNewChallan = True
        Catch ex As Exception
            LogError(ex.Message, "btnPrepareNewChallan_Click", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared with the other handlers, so they are cleared
            ' here whether or not the calls above failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        ' IsDate rejects a mask that still holds placeholder characters or an impossible day.
        ' Focus goes back to the date box so it can be corrected before the ID check runs.
        If Not IsDate(mskChallanDate.Text) Then
            MsgBox("Invalid Challan Date.", MsgBoxStyle.Information)
            mskChallanDate.Focus()
            Exit Sub
        End If
        ' A zero intChallanId means no ID has been generated yet, so saving is refused until New
        ' Challan supplies one.
        If intChallanId = 0 Then
            MsgBox("Press 'New Challan' Button to prepare new challan then save.", MsgBoxStyle.Information)
            Exit Sub
        End If
        SaveChallan281()
    End Sub

    Private Sub butPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPreview.Click
        Try
            Cursor = Cursors.WaitCursor

            ' The preview is blocked only when all three module flags are False and
            ' TrialVersionExpired is True, so any one module flag lets it run after the trial
            ' ends. Exit Sub inside Try still runs Finally, so the wait cursor is reset.
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            crChallan281 = Nothing
            ' A fresh report object is built for each preview, so it starts empty before
            ' PopulateChallan282ForPreview fills it.
            crChallan281 = New Challan281
            Dim pm As CrystalDecisions.Shared.PageMargins
            pm = crChallan281.PrintOptions.PageMargins
            ' The registry margin values are multiplied by 56.7, so a stored 10 gives 567 report
            ' units. Val turns non-numeric text into 0, which gives a zero margin.
            pm.topMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Challan 281 Top Margin")) * 56.7
            pm.leftMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Challan 281 Left Margin")) * 56.7
            PopulateChallan282ForPreview()
            ' The margins edited in pm take effect only when ApplyPageMargins is called, here
            ' after the report has been filled.
            crChallan281.PrintOptions.ApplyPageMargins(pm)

            frmRepPreview.crsReportViewer.ReportSource = crChallan281
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        Try
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If

            ' Unlike preview, this path applies no page margins. The report is filled and
            ' bytePrintForm is set to Challan_281 before frmPrint is shown, so both are in place
            ' when that form opens.
            Dim frmChallanPrint As frmPrint
            frmChallanPrint = New frmPrint
            crChallan281 = Nothing
            crChallan281 = New Challan281
            PopulateChallan282ForPreview()
            bytePrintForm = Print_Forms.Challan_281
            frmChallanPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPrint_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub butPrintCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintCheque.Click
        Try
            Cursor = Cursors.WaitCursor
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            ' Only the name and the total payment are copied into the cheque form, as raw text
            ' with no check that the amount is numeric.
            frmChqPrintingForm.txtClientName.Text = txtName.Text
            frmChqPrintingForm.txtAmountInFig.Text = txtTotalPayment.Text
            frmChqPrintingForm.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPrintCheque_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        Try
            '** If Combo Is Empty Then Exit Sub
            If cboChallanList1.Items.Count = 0 Then Exit Sub

            ' Answering No aborts. The prompt builds its name and assessment year from the form
            ' fields, not from the list entry about to be deleted.
            If MsgBox("This will delete the selected Challan for - " & txtName.Text & " for A.Y. " & cboAssessmentYear.Text & vbCrLf & "Do you want to continue.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            Dim strChallanAY As String
            Dim strToken(5) As String
            ' The list entry is split on pipes: token 0 gives the assessment year and token 3 the
            ' ChallanID. For "AAAA-BB | x | y | 42", AY becomes "AAAA" and ChallanID "42". An
            ' entry with fewer than four tokens throws when token 3 is read, and the error is
            ' logged before anything is deleted.
            strToken = Split(cboChallanList1.Text, "|")
            strChallanAY = Strings.Left(strToken(0).ToString.Trim, 4)
            ' ChallanID and AY are passed as parameters, while intDeductorAssesseeNo is appended
            ' to the text. The delete therefore matches only the current deductor's challan for
            ' that year.
            StrSql = "Delete From [Challan] Where ChallanID=@ChallanID And AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", strToken(3).ToString.Trim)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strChallanAY, 4))
            sqlCmdTPForms.ExecuteNonQuery()
            ' The fields are cleared after the delete so the form no longer shows the removed
            ' challan.
            ResetChallan()
            ' Remove the selected item from combo
            cboChallanList1.Items.RemoveAt(cboChallanList1.SelectedIndex)

            ' When entries remain, the first one is selected so the list is not left without a
            ' selection. An emptied list is left as it is.
            If cboChallanList1.Items.Count > 0 Then
                cboChallanList1.SelectedIndex = 0
            End If
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub btnEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPayment.Click
        Try
            Cursor = Cursors.WaitCursor
            If blnIncomeTaxModule = False And blnTDSCorporateModule = False And blnSalaryTDSModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Lakeview Softworks Pvt. Ltd.", vbInformation)
                Exit Sub
            End If
            ' EPayment runs only after the same licence check used by preview and print. Finally
            ' restores the cursor whether the method returns, exits early or throws.
            EPayment()
        Catch ex As Exception
            LogError(ex.Message, "btnEPayment_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
