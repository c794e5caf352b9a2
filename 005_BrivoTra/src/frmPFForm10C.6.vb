' Loads a chosen member's details into a PF Form 10C screen and keeps track of edits not yet
' saved. Picking a member in the combo box first wipes every field and all four grids. It then
' stores the member's assessee number, copies that member's personal, contact and address columns
' into the boxes, and calls LoadForm10C. The change handlers set shared flags: one for the form's
' own fields and one for each grid. Selection is ignored while blnFormLoadInprogress is set, so
' filling the combo during load does not trigger any of this.
Imports FarPoint.Win.Spread
Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds -1 when no member is selected; otherwise it holds the AssesseeNo of the combo's
    ''' current row.
    ''' </summary>
    Private intEmpAssesseeNo As Long = -1

    ''' <summary>
    ''' Sets the main form as MDI parent, so this screen opens as a child window inside it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub cboMemberName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMemberName.SelectedIndexChanged
        ' Skips the work when the selection is cleared (index -1) or while the form is still
        ' loading.
        If cboMemberName.SelectedIndex = -1 Or blnFormLoadInprogress Then Exit Sub

        ' Must run before the next line, because ClearForm resets intEmpAssesseeNo to -1 and would
        ' wipe the number just read.
        ClearForm()
        intEmpAssesseeNo = cboMemberName.Items(cboMemberName.SelectedIndex)("AssesseeNo")

        ' DBNull columns become "" because converting DBNull to String for Text would throw. IIf
        ' evaluates both branches, so each column is read twice either way.
        mskDOB.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("DOB")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("DOB"))
        txtfatherName.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("FatherName")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("FatherName"))
        txtPFAccNo.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("PFAccountNo")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("PFAccountNo"))

        mskLeavingDate.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("LeavingDate")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("LeavingDate"))
        txtTelNo.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("PhoneNo")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("PhoneNo"))
        txtMobile.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("CellNo")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("CellNo"))

        ' The address block's name comes from the combo's display text. The father line copies the
        ' box filled above, so that assignment must come first.
        txtAddressName.Text = cboMemberName.Text
        txtAddressFather.Text = txtfatherName.Text
        txtAddress3.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("Address1")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("Address1"))
        txtAddress4.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("Address2")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("Address2"))
        txtAddress5.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("Address3")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("Address3"))
        txtPinCode.Text = IIf(IsDBNull(cboMemberName.Items(cboMemberName.SelectedIndex)("PINCode")), "", cboMemberName.Items(cboMemberName.SelectedIndex)("PINCode"))

        ' Runs only after intEmpAssesseeNo and the personal fields are set.
        LoadForm10C()
    End Sub

    ''' <summary>
    ''' Blanks every member-specific input and resets the assessee number. Because the text and
    ''' masked boxes change, their TextChanged handlers fire and set blnFormChanged. The
    ''' establishment boxes and txtGroupNo are not touched.
    ''' </summary>
    Private Sub ClearForm()
        intEmpAssesseeNo = -1
        txtAddress3.Text = ""
        txtAddress4.Text = ""
        txtAddress5.Text = ""
        txtAddressFather.Text = ""
        txtAddressName.Text = ""
        txtAdvancedRs.Text = ""
        txtAdvancedRsInWords.Text = ""
        txtBankAddr.Text = ""
        txtBankName.Text = ""
        txtBranchName.Text = ""
        txtCashCequeNo.Text = ""
        txtCommissionerRs.Text = ""
        txtEPSIssued.Text = ""
        txtfatherName.Text = ""
        txtHusbandName.Text = ""
        txtLeavingReason.Text = ""
        txtMobile.Text = ""
        txtMOCommission.Text = ""
        txtMONo.Text = ""
        txtMonth.Text = ""
        txtNetAmountPaidBtMo.Text = ""
        txtNoOfDays.Text = ""
        txtPassedPaymentRS.Text = ""
        txtPassPaymentInWords.Text = ""
        txtPensionControlNo.Text = ""
        txtPassPaymentInWords.Text = ""
        txtPensionControlNo.Text = ""
        txtPeriodOfContributoryService.Text = ""
        txtPFAccNo.Text = ""
        txtPinCode.Text = ""
        txtPINo.Text = ""
        txtPPONo.Text = ""
        txtSBAccNo.Text = ""
        txtSrialNo.Text = ""
        txtSRO.Text = ""
        txtTelNo.Text = ""
        txtWagesOn111595.Text = ""
        txtWagesOnExit.Text = ""
        txtyear.Text = ""

        mskAdvancedDate.Text = ""
        mskCashDate.Text = ""
        mskDate1.Text = ""
        mskDateofDeath.Text = ""
        mskLeavingDate.Text = ""
        mskDOB.Text = ""
        mskPensionIssued.Text = ""

        chkAccountPayeeRemittance.Checked = False
        chkNotAcceptLieuWithdrawal.Checked = False
        chkPostalRemittance.Checked = False
        chlAcceptLieuWithdrawal.Checked = False

        ' Clears from row 0 through NonEmptyRowCount rows across all columns, data only, so cell
        ' formatting stays. A grid with no filled rows gives a count of 0 and nothing is cleared.
        sprClaimantAfter58_Sheet1.ClearRange(0, 0, sprClaimantAfter58_Sheet1.NonEmptyRowCount, sprClaimantAfter58_Sheet1.ColumnCount, True)
        sprClaimantsDetails_Sheet1.ClearRange(0, 0, sprClaimantsDetails_Sheet1.NonEmptyRowCount, sprClaimantsDetails_Sheet1.ColumnCount, True)
        sprFamilyMembers_Sheet1.ClearRange(0, 0, sprFamilyMembers_Sheet1.NonEmptyRowCount, sprFamilyMembers_Sheet1.ColumnCount, True)
        sprNominee_Sheet1.ClearRange(0, 0, sprNominee_Sheet1.NonEmptyRowCount, sprNominee_Sheet1.ColumnCount, True)

    End Sub

#Region "Code to monitor change of contents"

    '-----------FarPoint events

    Private Sub sprClaimantAfter58_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprClaimantAfter58.EditChange
        ' Each grid has its own flag, so an edit in one grid marks only that grid. EditChange is
        ' raised as the cell text changes during editing.
        blnClaimant58changed = True
    End Sub
    Private Sub sprClaimantsDetails_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprClaimantsDetails.EditChange
        blnClaimantsChanged = True
    End Sub
    Private Sub sprFamilyMembers_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprFamilyMembers.EditChange
        blnFamilydetailsChanged = True
    End Sub
    Private Sub sprNominee_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprNominee.EditChange
        blnNomineeDetailsChanged = True
    End Sub

    ' --------text box changed
    Private Sub txtAddress3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAddress5.TextChanged, txtAddress4.TextChanged, txtAddress3.TextChanged, txtAddressFather.TextChanged, txtAddressName.TextChanged, txtAdvancedRs.TextChanged
        ' All text boxes share one flag. A new box only counts as a change once it is added to one
        ' of these Handles clauses.
        blnFormChanged = True
    End Sub
    Private Sub txtAdvancedRsInWords_TextChanged(sender As Object, e As EventArgs) Handles txtEsttAddr1.TextChanged, txtEsttAddr2.TextChanged, txtEsttCode.TextChanged, txtBankAddr.TextChanged, txtBranchName.TextChanged, txtEPSIssued.TextChanged, txtCommissionerRs.TextChanged, txtAdvancedRsInWords.TextChanged, txtCashCequeNo.TextChanged
        blnFormChanged = True
    End Sub
    Private Sub txtEsttName_TextChanged(sender As Object, e As EventArgs) Handles txtEsttName.TextChanged, txtHusbandName.TextChanged, txtfatherName.TextChanged, txtLeavingReason.TextChanged, txtMobile.TextChanged, txtGroupNo.TextChanged, txtMonth.TextChanged, txtNoOfDays.TextChanged, txtMONo.TextChanged, txtNetAmountPaidBtMo.TextChanged, txtMOCommission.TextChanged, txtPassPaymentInWords.TextChanged, txtPassedPaymentRS.TextChanged
        blnFormChanged = True
    End Sub
    Private Sub txtPensionControlNo_TextChanged(sender As Object, e As EventArgs) Handles txtPFAccNo.TextChanged, txtSRO.TextChanged, txtTelNo.TextChanged, txtSrialNo.TextChanged, txtPinCode.TextChanged, txtSBAccNo.TextChanged, txtPPONo.TextChanged, txtPeriodOfContributoryService.TextChanged, txtWagesOnExit.TextChanged, txtWagesOn111595.TextChanged, txtyear.TextChanged, txtPINo.TextChanged, txtPensionControlNo.TextChanged
        blnFormChanged = True
    End Sub

    ''' <summary>
    ''' Masked date boxes raise this too, including when ClearForm or a member selection fills or
    ''' blanks them.
    ''' </summary>
    Private Sub mskAdvancedDate_TextChanged(sender As Object, e As EventArgs) Handles mskDOB.TextChanged, mskLeavingDate.TextChanged, mskDateofDeath.TextChanged, mskDate1.TextChanged, mskAdvancedDate.TextChanged, mskPensionIssued.TextChanged, mskCashDate.TextChanged
        blnFormChanged = True
    End Sub
    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so unchecking in ClearForm does not set the flag;
    ''' only user clicks do.
    ''' </summary>
    Private Sub chkAccountPayeeRemittance_Click(sender As Object, e As EventArgs) Handles chlAcceptLieuWithdrawal.Click, chkNotAcceptLieuWithdrawal.Click, chkPostalRemittance.Click, chkAccountPayeeRemittance.Click
        blnFormChanged = True
    End Sub

#End Region

End Class
