' Fills the challan report object crChallanMTR6 from the values entered on the profession-tax
' form, by passing each report field name and its text to SetCrText. Every value is written into
' three report fields: the bare name, and the same name with the suffix 1 and 2, so the three sets
' always match. Amounts that parse to zero print as Nil, and several charge rows are fixed at Nil.
' The net amount payable is also spelled out through AmtToWords. PopulateChalanMTR1 only writes
' into a report object that already exists; it does not show or print the report.
Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    Private Sub PopulateChalanMTR1()
        ' Any SetCrText call that fails, such as one naming a field the report lacks, is skipped
        ' and the remaining fields are still filled, so a partly filled report raises no error.
        On Error Resume Next
        SetCrText(crChallanMTR6, "txtGRN", txtGRN.Text)
        SetCrText(crChallanMTR6, "txtGRN1", txtGRN.Text)
        SetCrText(crChallanMTR6, "txtGRN2", txtGRN.Text)
        ' Tick marks are written only when the box is checked. An unchecked box writes nothing, so
        ' these fields keep whatever text the report already held.
        If chkRC.Checked = True Then
            SetCrText(crChallanMTR6, "chkRC1", "ü")
            SetCrText(crChallanMTR6, "chkRC2", "ü")
            SetCrText(crChallanMTR6, "chkRC3", "ü")
        End If
        If chkEC.Checked = True Then
            SetCrText(crChallanMTR6, "chkEC1", "ü")
            SetCrText(crChallanMTR6, "chkEC2", "ü")
            SetCrText(crChallanMTR6, "chkEC3", "ü")
        End If
        ' Unlike the checkbox marks above, these three tick fields are set on every call.
        SetCrText(crChallanMTR6, "txtFormID2", "ü")
        SetCrText(crChallanMTR6, "txtFormID21", "ü")
        SetCrText(crChallanMTR6, "txtFormID22", "ü")
        'Date for performa 1
        SetCrText(crChallanMTR6, "txtFormDate", tpdtDate.Text)
        SetCrText(crChallanMTR6, "txtFormDate1", tpdtDate.Text)
        SetCrText(crChallanMTR6, "txtFormDate2", tpdtDate.Text)
        ' The department ID fields take the profession-tax registration certificate number.
        SetCrText(crChallanMTR6, "txtDeptId", txtProfessionTaxRegCertfctNo.Text)
        SetCrText(crChallanMTR6, "txtDeptId1", txtProfessionTaxRegCertfctNo.Text)
        SetCrText(crChallanMTR6, "txtDeptId2", txtProfessionTaxRegCertfctNo.Text)
        SetCrText(crChallanMTR6, "txtTIN", txtTIN.Text)
        SetCrText(crChallanMTR6, "txtTIN1", txtTIN.Text)
        SetCrText(crChallanMTR6, "txtTIN2", txtTIN.Text)
        SetCrText(crChallanMTR6, "txtLocation", CboLocPTtaxOff.Text)
        SetCrText(crChallanMTR6, "txtLocation1", CboLocPTtaxOff.Text)
        SetCrText(crChallanMTR6, "txtLocation2", CboLocPTtaxOff.Text)
        SetCrText(crChallanMTR6, "txtName", txtName.Text)
        SetCrText(crChallanMTR6, "txtName1", txtName.Text)
        SetCrText(crChallanMTR6, "txtName2", txtName.Text)
        SetCrText(crChallanMTR6, "txtFrom", tpdtPeriodFrom.Text)
        SetCrText(crChallanMTR6, "txtFrom1", tpdtPeriodFrom.Text)
        SetCrText(crChallanMTR6, "txtFrom2", tpdtPeriodFrom.Text)
        SetCrText(crChallanMTR6, "txtTo", tpdtPeriodTo.Text)
        SetCrText(crChallanMTR6, "txtTo1", tpdtPeriodTo.Text)
        SetCrText(crChallanMTR6, "txtTo2", tpdtPeriodTo.Text)
        SetCrText(crChallanMTR6, "txtTax", txtTaxAmount.Text)
        SetCrText(crChallanMTR6, "txtTax1", txtTaxAmount.Text)
        SetCrText(crChallanMTR6, "txtTax2", txtTaxAmount.Text)
        ' Val reads the leading number of the text, so empty or non-numeric input gives 0. For
        ' example, 0.00 prints Nil, while 150 prints 150 unchanged. IIf evaluates both branches,
        ' which does no harm here because both are plain text.
        SetCrText(crChallanMTR6, "txtInterest", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))
        SetCrText(crChallanMTR6, "txtInterest1", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))
        SetCrText(crChallanMTR6, "txtInterest2", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))
        ' Penalty and composition have no input on this form and always print as Nil.
        SetCrText(crChallanMTR6, "txtPanalty", "Nil")
        SetCrText(crChallanMTR6, "txtPanalty1", "Nil")
        SetCrText(crChallanMTR6, "txtPanalty2", "Nil")
        SetCrText(crChallanMTR6, "txtComposition", "Nil")
        SetCrText(crChallanMTR6, "txtComposition1", "Nil")
        SetCrText(crChallanMTR6, "txtComposition2", "Nil")
        'Field not in Pro
        SetCrText(crChallanMTR6, "txtFine", "Nil")
        SetCrText(crChallanMTR6, "txtFine1", "Nil")
        SetCrText(crChallanMTR6, "txtFine2", "Nil")
        'Field not in Pro
        SetCrText(crChallanMTR6, "txtFee", "Nil")
        SetCrText(crChallanMTR6, "txtFee1", "Nil")
        SetCrText(crChallanMTR6, "txtFee2", "Nil")
        'Field not in Pro
        SetCrText(crChallanMTR6, "txtAdvanced", IIf(Val(txtLessExcessPaid.Text) = 0, "Nil", txtLessExcessPaid.Text))
        SetCrText(crChallanMTR6, "txtAdvanced1", IIf(Val(txtLessExcessPaid.Text) = 0, "Nil", txtLessExcessPaid.Text))
        SetCrText(crChallanMTR6, "txtAdvanced2", IIf(Val(txtLessExcessPaid.Text) = 0, "Nil", txtLessExcessPaid.Text))
        'Row not in Pro
        SetCrText(crChallanMTR6, "txtTotal", IIf(Val(txtNetAmountPayable.Text) = 0, "Nil", txtNetAmountPayable.Text))
        SetCrText(crChallanMTR6, "txtTotal1", IIf(Val(txtNetAmountPayable.Text) = 0, "Nil", txtNetAmountPayable.Text))
        SetCrText(crChallanMTR6, "txtTotal2", IIf(Val(txtNetAmountPayable.Text) = 0, "Nil", txtNetAmountPayable.Text))
        'Field not in Pro
        SetCrText(crChallanMTR6, "txtRemark", "")
        SetCrText(crChallanMTR6, "txtRemark", "")
        SetCrText(crChallanMTR6, "txtRemark", "")
        'Rupees (in words)
        SetCrText(crChallanMTR6, "txtWord", AmtToWords(Val(txtNetAmountPayable.Text)))
        SetCrText(crChallanMTR6, "txtWord1", AmtToWords(Val(txtNetAmountPayable.Text)))
        SetCrText(crChallanMTR6, "txtWord2", AmtToWords(Val(txtNetAmountPayable.Text)))
        SetCrText(crChallanMTR6, "txtBank", txtBankName.Text)
        SetCrText(crChallanMTR6, "txtBank1", txtBankName.Text)
        SetCrText(crChallanMTR6, "txtBank2", txtBankName.Text)
        SetCrText(crChallanMTR6, "txtBranch", txtBranchName.Text)
        SetCrText(crChallanMTR6, "txtBranch1", txtBranchName.Text)
        SetCrText(crChallanMTR6, "txtBranch2", txtBranchName.Text)
    End Sub

    Private Sub Label22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label22.Click
    End Sub
End Class
