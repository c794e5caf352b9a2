' Fills the Crystal Reports layout for PF Form 10C from this form's controls and serves the
' preview, print, delete and close buttons. PopulateForm10C copies text boxes, masked dates, check
' boxes and fixed rows of four spreadsheet grids into named report fields. Preview and Print each
' replace the shared crPFForm10c with a new report before filling it, then hand it to a viewer or
' print form. Delete removes the member's rows from five tables in one batch, and Close offers to
' save when any change flag is set.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call writes into whatever report crPFForm10c holds, so callers must create a new
    ''' PFForm10C first. Grid rows are read at fixed positions: claimant rows 0 to 3 and family,
    ''' nominee and after-58 rows 0 to 2. Rows beyond these never reach the report.
    ''' </summary>
    Private Sub PopulateForm10C()
        SetCrText(crPFForm10c, "txtGroupNo", txtGroupNo.Text)
        SetCrText(crPFForm10c, "txtTelNo", txtTelNo.Text)
        SetCrText(crPFForm10c, "txtMobileNO", txtMobile.Text)
        SetCrText(crPFForm10c, "txtSerialNo", txtSrialNo.Text)
        SetCrText(crPFForm10c, "txtMemberName", UCase(cboMemberName.Text))

        ' Claimant names come from column 0 of the first four grid rows; an empty row gives an
        ' empty report field.
        SetCrText(crPFForm10c, "txtClaimantName1", sprClaimantsDetails_Sheet1.Cells(0, 0).Text)
        SetCrText(crPFForm10c, "txtClaimantName2", sprClaimantsDetails_Sheet1.Cells(1, 0).Text)
        SetCrText(crPFForm10c, "txtClaimantName3", sprClaimantsDetails_Sheet1.Cells(2, 0).Text)
        SetCrText(crPFForm10c, "txtClaimantName4", sprClaimantsDetails_Sheet1.Cells(3, 0).Text)
        SetCrText(crPFForm10c, "txtDOB", mskDOB.Text)
        SetCrText(crPFForm10c, "txtFatherName", txtfatherName.Text)
        SetCrText(crPFForm10c, "txtHusbandName", txtHusbandName.Text)

        SetCrText(crPFForm10c, "txtEsttName", txtEsttName.Text)
        SetCrText(crPFForm10c, "txtEsttAddr1", txtEsttAddr1.Text)
        SetCrText(crPFForm10c, "txtEsttAddr2", txtEsttAddr2.Text)
        SetCrText(crPFForm10c, "txtSROCode", txtSRO.Text)
        SetCrText(crPFForm10c, "txtESTTCode", txtEsttCode.Text)
        SetCrText(crPFForm10c, "txtPFAccountNo", txtPFAccNo.Text)
        SetCrText(crPFForm10c, "txtDateofLeaving", mskLeavingDate.Text)
        SetCrText(crPFForm10c, "txtReasonForLeaving", txtLeavingReason.Text)

        SetCrText(crPFForm10c, "txtAddressName", UCase(txtAddressName.Text))
        SetCrText(crPFForm10c, "txtAddressFather", UCase(txtAddressFather.Text))
        SetCrText(crPFForm10c, "txtAddress3", UCase(txtAddress3.Text))
        SetCrText(crPFForm10c, "txtAddress4", UCase(txtAddress4.Text))
        SetCrText(crPFForm10c, "txtAddress5", UCase(txtAddress5.Text))
        SetCrText(crPFForm10c, "txtPINCode", txtPinCode.Text)
        ' The marker string is written only when the box is checked; an unchecked box leaves the
        ' report field untouched. This is why each run needs a new report object.
        If chlAcceptLieuWithdrawal.Checked Then
            SetCrText(crPFForm10c, "txtAcceptLieuScheme", "ü")
        End If
        If chkNotAcceptLieuWithdrawal.Checked Then
            SetCrText(crPFForm10c, "txtNotAcceptLieuScheme", "ü")
        End If

        ' In the family grid, column 0 holds the name, 1 the date of birth, 2 the relationship and
        ' 3 the guardian, for rows 0 to 2.
        SetCrText(crPFForm10c, "txtFamilyName1", sprFamilyMembers_Sheet1.Cells(0, 0).Text)
        SetCrText(crPFForm10c, "txtFamilyName2", sprFamilyMembers_Sheet1.Cells(1, 0).Text)
        SetCrText(crPFForm10c, "txtFamilyName3", sprFamilyMembers_Sheet1.Cells(2, 0).Text)
        SetCrText(crPFForm10c, "txtDOB1", sprFamilyMembers_Sheet1.Cells(0, 1).Text)
        SetCrText(crPFForm10c, "txtDOB2", sprFamilyMembers_Sheet1.Cells(1, 1).Text)
        SetCrText(crPFForm10c, "txtDOB3", sprFamilyMembers_Sheet1.Cells(2, 1).Text)
        SetCrText(crPFForm10c, "txtRelationShip1", sprFamilyMembers_Sheet1.Cells(0, 2).Text)
        SetCrText(crPFForm10c, "txtRelationShip2", sprFamilyMembers_Sheet1.Cells(1, 2).Text)
        SetCrText(crPFForm10c, "txtRelationShip3", sprFamilyMembers_Sheet1.Cells(2, 2).Text)

        SetCrText(crPFForm10c, "txtGurdianName1", sprFamilyMembers_Sheet1.Cells(0, 3).Text)
        SetCrText(crPFForm10c, "txtGurdianName2", sprFamilyMembers_Sheet1.Cells(1, 3).Text)
        SetCrText(crPFForm10c, "txtGurdianName3", sprFamilyMembers_Sheet1.Cells(2, 3).Text)


        ' The nominee grid uses the same column layout as the family grid: name, date of birth,
        ' relationship and guardian.
        SetCrText(crPFForm10c, "txtNomineeName1", sprNominee_Sheet1.Cells(0, 0).Text)
        SetCrText(crPFForm10c, "txtNomineeName2", sprNominee_Sheet1.Cells(1, 0).Text)
        SetCrText(crPFForm10c, "txtNomineeName3", sprNominee_Sheet1.Cells(2, 0).Text)

        SetCrText(crPFForm10c, "txtNomineeDOB1", sprNominee_Sheet1.Cells(0, 1).Text)
        SetCrText(crPFForm10c, "txtNomineeDOB2", sprNominee_Sheet1.Cells(1, 1).Text)
        SetCrText(crPFForm10c, "txtNomineeDOB3", sprNominee_Sheet1.Cells(2, 1).Text)

        SetCrText(crPFForm10c, "txtNomineeRelationShip1", sprNominee_Sheet1.Cells(0, 2).Text)
        SetCrText(crPFForm10c, "txtNomineeRelationShip2", sprNominee_Sheet1.Cells(1, 2).Text)
        SetCrText(crPFForm10c, "txtNomineeRelationShip3", sprNominee_Sheet1.Cells(2, 2).Text)

        SetCrText(crPFForm10c, "txtNomineeGuardian1", sprNominee_Sheet1.Cells(0, 3).Text)
        SetCrText(crPFForm10c, "txtNomineeGuardian2", sprNominee_Sheet1.Cells(1, 3).Text)
        SetCrText(crPFForm10c, "txtNomineeGuardian3", sprNominee_Sheet1.Cells(2, 3).Text)

        SetCrText(crPFForm10c, "txtDeathDate", mskDateofDeath.Text)
        ' The after-58 claimant grid has only a name column (0) and a relationship column (1).
        SetCrText(crPFForm10c, "txt58Name1", sprClaimantAfter58_Sheet1.Cells(0, 0).Text)
        SetCrText(crPFForm10c, "txt58Name2", sprClaimantAfter58_Sheet1.Cells(1, 0).Text)
        SetCrText(crPFForm10c, "txt58Name3", sprClaimantAfter58_Sheet1.Cells(2, 0).Text)
        SetCrText(crPFForm10c, "txt58RelationShip1", sprClaimantAfter58_Sheet1.Cells(0, 1).Text)
        SetCrText(crPFForm10c, "txt58RelationShip2", sprClaimantAfter58_Sheet1.Cells(1, 1).Text)
        SetCrText(crPFForm10c, "txt58RelationShip3", sprClaimantAfter58_Sheet1.Cells(2, 1).Text)

        If chkPostalRemittance.Checked Then
            SetCrText(crPFForm10c, "txtByPostal", "ü")
        End If
        If chkAccountPayeeRemittance.Checked Then
            SetCrText(crPFForm10c, "txtByAccountpayee", "ü")
        End If
        SetCrText(crPFForm10c, "txtSBAccountNo", UCase(txtSBAccNo.Text))
        SetCrText(crPFForm10c, "txtBankName", UCase(txtBankName.Text))
        SetCrText(crPFForm10c, "txtBranchName", UCase(txtBranchName.Text))
        SetCrText(crPFForm10c, "txtBranchAddr", UCase(txtBankAddr.Text))

        SetCrText(crPFForm10c, "txtPPONo", txtPPONo.Text)
        SetCrText(crPFForm10c, "txtEPSIssued", txtEPSIssued.Text)
        SetCrText(crPFForm10c, "txtdate1", mskDate1.Text)
        ' Val reads the leading number from the text. So "", "0" and "abc" all print "Nil", "1500"
        ' prints as typed, and "12abc" passes through unchanged because Val gives 12.
        SetCrText(crPFForm10c, "txtAdvancedRs", IIf(Val(txtAdvancedRs.Text) = 0, "Nil", txtAdvancedRs.Text))
        SetCrText(crPFForm10c, "txtAdvancedRsInWords", txtAdvancedRsInWords.Text)
        SetCrText(crPFForm10c, "txtWagesOn151195", IIf(Val(txtWagesOn111595.Text) = 0, "Nil", txtWagesOn111595.Text))
        SetCrText(crPFForm10c, "txtWagesOnExit", IIf(Val(txtWagesOnExit.Text) = 0, "Nil", txtWagesOnExit.Text))
        SetCrText(crPFForm10c, "txtPeriodOfContributoryservice", txtPeriodOfContributoryService.Text)
        SetCrText(crPFForm10c, "txtYear", txtyear.Text)
        SetCrText(crPFForm10c, "txtMonth", txtMonth.Text)
        SetCrText(crPFForm10c, "txtNoOfDays", txtNoOfDays.Text)
        SetCrText(crPFForm10c, "txtAdvancedDate", mskAdvancedDate.Text)
        SetCrText(crPFForm10c, "txtCommissionerRS", IIf(Val(txtCommissionerRs.Text) = 0, "Nil", txtCommissionerRs.Text))

        SetCrText(crPFForm10c, "txtPINO", txtPINo.Text)
        SetCrText(crPFForm10c, "txtPassedPaymentRs", IIf(Val(txtPassedPaymentRS.Text) = 0, "Nil", txtPassedPaymentRS.Text))
        SetCrText(crPFForm10c, "txtPassespaymentInWords", txtPassPaymentInWords.Text)
        ' These two fields receive the numeric Val result rather than the text. An empty box
        ' therefore shows 0 instead of "Nil", and "0050" shows as 50.
        SetCrText(crPFForm10c, "txtMOCommission", Val(txtMOCommission.Text))
        SetCrText(crPFForm10c, "txtNetAmountByMO", Val(txtNetAmountPaidBtMo.Text))
        SetCrText(crPFForm10c, "txtCashCheque", txtCashCequeNo.Text)
        SetCrText(crPFForm10c, "txtCashDate", mskCashDate.Text)
        SetCrText(crPFForm10c, "txtPensionControlNo", txtPensionControlNo.Text)
        SetCrText(crPFForm10c, "txtPensionIssued", mskPensionIssued.Text)

    End Sub

    Private Sub cmdPreview1_Click(sender As Object, e As EventArgs) Handles cmdPreview1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Blocks the preview only when blnPayRollModule is False and TrialVersionExpired is
            ' True. Because VB's And does not short-circuit, both values are always evaluated.
            If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
            Dim frmRepPreview As New frmRepPreview

            ' A new report replaces the old one so that check markers and other values from an
            ' earlier preview or print do not carry into this one.
            crPFForm10c = Nothing
            crPFForm10c = New PFForm10C

            PopulateForm10C()

            frmRepPreview.Text = "PF Form No.10C Preview - " & cboMemberName.Text

            Dim crPageMargins As PageMargins
            crPageMargins = crPFForm10c.PrintOptions.PageMargins
            ' Crystal page margins are measured in twips, and 56.7 is roughly twips per
            ' millimetre, so the stored value is read as millimetres: 10 becomes 567. If the
            ' stored text is empty, Val gives 0 and the margin is 0.
            crPageMargins.topMargin = Val(GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "PF Form10C Top Margin")) * 56.7
            crPageMargins.leftMargin = Val(GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "PF Form10C Left Margin")) * 56.7
            crPFForm10c.PrintOptions.ApplyPageMargins(crPageMargins)

            ' The viewer shows the same crPFForm10c object, so another preview or print replaces
            ' that shared field while this viewer is open.
            frmRepPreview.crsReportViewer.ReportSource = crPFForm10c

            ' The cursor resets only on the success path; an exception caught below leaves the
            ' wait cursor set.
            Me.Cursor = Cursors.Default
            frmRepPreview.ShowInTaskbar = False
            frmRepPreview.Show()
            frmRepPreview.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        End Try
    End Sub

    Private Sub cmdPrint1_Click(sender As Object, e As EventArgs) Handles cmdPrint1.Click
        If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
        Dim frmRepPrint As New frmPrint
        ' Uses the same fresh-report pattern as preview. bytePrintForm is set to the 10C value
        ' before frmPrint opens, so the print form gets both the chosen form kind and a filled
        ' report. Unlike preview, no page margins are applied and there is no Try block.
        crPFForm10c = Nothing
        crPFForm10c = New PFForm10C
        bytePrintForm = Print_Forms.PF_Form_10C
        PopulateForm10C()
        frmRepPrint.Show()
        frmRepPrint.BringToFront()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            ' Answering No exits before any SQL is built. The Finally block still runs on that
            ' exit.
            If MsgBox("This will delete the Form No. 10C for " & cboMemberName.Text & vbCrLf & _
                    "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            ' Five DELETE statements are joined into one batch keyed by intEmpAssesseeNo. They
            ' cover the main 10C table and its claimant, after-58, family and nominee detail
            ' tables, and one ExecuteNonQuery sends them all. StrSql is appended to, not assigned,
            ' so it relies on earlier code having left it empty; the Finally block sets it to
            ' Nothing afterwards.
            StrSql &= vbCrLf & "Delete From [PF Form 10C] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
            StrSql &= vbCrLf & "Delete From [PF Form 10C Claimant Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
            StrSql &= vbCrLf & "Delete From [PF Form 10C Claimants After 58Year] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
            StrSql &= vbCrLf & "Delete From [PF Form 10C Family details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
            StrSql &= vbCrLf & "Delete From [PF Form 10C Nominee Details] Where EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 makes SqlCommand wait without limit for the batch.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            ' Reached only if the batch did not throw, so the form is cleared and success is
            ' reported only after the delete went through.
            ClearForm()
            MsgBox("Form deleted successfully.", MsgBoxStyle.Information)

        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            ' Runs on success, failure or the No answer: it drops the shared SQL text and command
            ' and closes the shared reader if one exists.
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The Save, Print and Preview buttons get the hover and leave effects only when
    ''' blnApplyColorTheme is set. The Close and Delete handlers below apply them without that
    ''' check.
    ''' </summary>
    Private Sub cmdSave1_MouseHover(sender As Object, e As EventArgs) Handles cmdSave1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(cmdSave1)
    End Sub

    Private Sub cmdSave1_MouseLeave(sender As Object, e As EventArgs) Handles cmdSave1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(cmdSave1)
    End Sub

    Private Sub cmdPrint1_MouseHover(sender As Object, e As EventArgs) Handles cmdPrint1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(cmdPrint1)
    End Sub

    Private Sub cmdPrint1_MouseLeave(sender As Object, e As EventArgs) Handles cmdPrint1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(cmdPrint1)
    End Sub

    Private Sub cmdPreview1_MouseHover(sender As Object, e As EventArgs) Handles cmdPreview1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(cmdPreview1)
    End Sub

    Private Sub cmdPreview1_MouseLeave(sender As Object, e As EventArgs) Handles cmdPreview1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(cmdPreview1)
    End Sub

    Private Sub cmdClose1_Click(sender As Object, e As EventArgs) Handles cmdClose1.Click
        Try
            ' Any one of the five change flags triggers the prompt: the main form, the after-58
            ' claimants, the claimants, the family details or the nominee details.
            If Me.blnFormChanged Or Me.blnClaimant58changed Or Me.blnClaimantsChanged Or Me.blnFamilydetailsChanged Or Me.blnNomineeDetailsChanged Then
                If MsgBox("Do you want to save the changes for " & Me.cboMemberName.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ' Calls the save click handler directly with this event's arguments. The form
                    ' then closes whether the user answered Yes or No.
                    cmdSave1_Click(sender, e)
                End If
            End If
            Close()
        Catch ex As Exception
            LogError(ex.Message, "cmdClose1_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub cmdClose1_MouseHover(sender As Object, e As EventArgs) Handles cmdClose1.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(cmdClose1)
    End Sub

    Private Sub cmdClose1_MouseLeave(sender As Object, e As EventArgs) Handles cmdClose1.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(cmdClose1)
    End Sub

    Private Sub btnDelete_MouseHover(sender As Object, e As EventArgs) Handles btnDelete.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
    End Sub

    Private Sub btnDelete_MouseLeave(sender As Object, e As EventArgs) Handles btnDelete.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
    End Sub

End Class
