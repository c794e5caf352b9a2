Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

#Region "Hover, focus, change and key rules of the employee fields"

    ''' <summary>
    ''' One handler serves all the listed buttons. The hover look is applied only when the colour
    ''' theme is on, using the attendance register form's effect so buttons look alike across forms.
    ''' </summary>
    Private Sub btnEmployee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelEmpBankDetails.MouseHover, btnCopyAddrs.MouseHover, btnCopyWeeklyOff.MouseHover, btnDeleteDocument.MouseHover, btnEmployeeAdvanceDetails.MouseHover, _
            btnEmployeeBankDetails.MouseHover, btnEmployeeESICDetails.MouseHover, btnEmployeeLICDetails.MouseHover, btnEmployeeLoanDetails.MouseHover, btnEmployeeOtherCancel.MouseHover, _
            btnEmployeeOtherInformation.MouseHover, btnEmployeePFDetails.MouseHover, btnExitCopyWeeklyOff.MouseHover, btnOpenDocument.MouseHover, btnOvertimeDetails.MouseHover, _
            btnSaveCopyLeave.MouseHover, btnSaveEmBankdetails.MouseHover, btnSaveEmployeeOtherInfo.MouseHover, btnSaveWeeklyOff.MouseHover, btnWeeklyOffClose.MouseHover, _
            cmdAddUpdateEmployee1.MouseHover, cmdCancel1.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(sender)
    End Sub

    ''' <summary>
    ''' This undoes the hover look. A button added to the hover list needs adding here too, or it
    ''' keeps the hover look after the mouse leaves.
    ''' </summary>
    Private Sub btnEmployee_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelEmpBankDetails.MouseLeave, btnCopyAddrs.MouseLeave, btnCopyWeeklyOff.MouseLeave, btnDeleteDocument.MouseLeave, btnEmployeeAdvanceDetails.MouseLeave, _
            btnEmployeeBankDetails.MouseLeave, btnEmployeeESICDetails.MouseLeave, btnEmployeeLICDetails.MouseLeave, btnEmployeeLoanDetails.MouseLeave, btnEmployeeOtherCancel.MouseLeave, _
            btnEmployeeOtherInformation.MouseLeave, btnEmployeePFDetails.MouseLeave, btnExitCopyWeeklyOff.MouseLeave, btnOpenDocument.MouseLeave, btnOvertimeDetails.MouseLeave, _
            btnSaveCopyLeave.MouseLeave, btnSaveEmBankdetails.MouseLeave, btnSaveEmployeeOtherInfo.MouseLeave, btnSaveWeeklyOff.MouseLeave, btnWeeklyOffClose.MouseLeave, _
            cmdAddUpdateEmployee1.MouseLeave, cmdCancel1.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
    End Sub

    Private Sub lblOtherInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmergencyDetails.MouseHover, lblMaerialSupplied.MouseHover, lblPreviousEmployement.MouseHover, lblQualificationDetails.MouseHover, lblRecruitementDetails.MouseHover
        ' The hand cursor marks these labels as clickable. The leave handler below puts the
        ' default cursor back.
        CType(sender, Control).Cursor = Cursors.Hand
    End Sub

    Private Sub lblOtherInfo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmergencyDetails.MouseLeave, lblMaerialSupplied.MouseLeave, lblPreviousEmployement.MouseLeave, lblQualificationDetails.MouseLeave, lblRecruitementDetails.MouseLeave
        CType(sender, Control).Cursor = Cursors.Default
    End Sub

    Private Sub txtEmployee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.GotFocus, cboClass.GotFocus, cboDepartment.GotFocus, cboDesignation.GotFocus, cboEmpGroup.GotFocus, _
            cboEmpResStatus.GotFocus, cboEmpSex.GotFocus, cboEmpState.GotFocus, cboEmployementType.GotFocus, cboNamePrefix.GotFocus, _
            cboPaymentType.GotFocus, cboPayscaleRange.GotFocus, cboWeeklyOff.GotFocus, cboWorkingAt.GotFocus, mskEmpDOB.GotFocus, _
            mskPFApplicabledate.GotFocus, mskShiftDate.GotFocus, txtEAttPassword.GotFocus, txtEmailMonths.GotFocus, txtEmpAddr1.GotFocus, _
            txtEmpAddr2.GotFocus, txtEmpAddr3.GotFocus, txtEmpCellNo.GotFocus, txtEmpCity.GotFocus, txtEmpDistrict.GotFocus, _
            txtEmpEmail.GotFocus, txtEmpFatherName.GotFocus, txtEmpFirstName.GotFocus, txtEmpLastName.GotFocus, txtEmpLeavingDate.GotFocus, _
            txtEmpMiddleName.GotFocus, txtEmpPAN.GotFocus, txtEmpPIN.GotFocus, txtEmpPhone.GotFocus, txtEmpSTDCode.GotFocus, _
            txtEmployeeId.GotFocus, txtEmployeeSrNo.GotFocus, txtEmppassword.GotFocus, txtNameOnCheck.GotFocus, txtRetirementAge.GotFocus, _
            txtempJoinDate.GotFocus
        ' SetBackSetting is applied to the field that gains focus. The LostFocus handler below
        ' calls RestoreBackSetting on the fields it lists.
        SetBackSetting(CType(sender, Control))
    End Sub

    Private Sub txtEmployee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.LostFocus, cboClass.LostFocus, cboDepartment.LostFocus, cboDesignation.LostFocus, cboEmpGroup.LostFocus, _
            cboEmpResStatus.LostFocus, cboEmpSex.LostFocus, cboEmpState.LostFocus, cboEmployementType.LostFocus, cboNamePrefix.LostFocus, _
            cboPaymentType.LostFocus, cboPayscaleRange.LostFocus, cboWeeklyOff.LostFocus, cboWorkingAt.LostFocus, mskEmpDOB.LostFocus, _
            mskPFApplicabledate.LostFocus, mskShiftDate.LostFocus, txtEAttPassword.LostFocus, txtEmpAddr1.LostFocus, txtEmpAddr2.LostFocus, _
            txtEmpAddr3.LostFocus, txtEmpCellNo.LostFocus, txtEmpCity.LostFocus, txtEmpDistrict.LostFocus, txtEmpEmail.LostFocus, _
            txtEmpFatherName.LostFocus, txtEmpFirstName.LostFocus, txtEmpLastName.LostFocus, txtEmpLeavingDate.LostFocus, txtEmpMiddleName.LostFocus, _
            txtEmpPAN.LostFocus, txtEmpPIN.LostFocus, txtEmpPhone.LostFocus, txtEmpSTDCode.LostFocus, txtEmployeeId.LostFocus, _
            txtEmployeeSrNo.LostFocus, txtEmppassword.LostFocus, txtNameOnCheck.LostFocus, txtRetirementAge.LostFocus, txtempJoinDate.LostFocus
        ' RestoreBackSetting is applied to the field that loses focus.
        RestoreBackSetting(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Any edit marks the employee as changed, so the save writes it and a switch asks first.
    ''' </summary>
    Private Sub txtEmployee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.TextChanged, cboClass.TextChanged, cboDepartment.TextChanged, cboDesignation.TextChanged, cboEmpGroup.TextChanged, _
            cboEmpResState.TextChanged, cboEmpResStatus.TextChanged, cboEmpSex.TextChanged, cboEmpState.TextChanged, cboEmployementType.TextChanged, _
            cboMaritalStatus.TextChanged, cboNamePrefix.TextChanged, cboPaymentType.TextChanged, cboWorkingAt.TextChanged, mskConfirmationDate.TextChanged, _
            mskEmpDOB.TextChanged, mskPFApplicabledate.TextChanged, mskProbationDate.TextChanged, txtAadhaarName.TextChanged, txtAadhaarNo.TextChanged, _
            txtCostCenterName.TextChanged, txtCostCenterNo.TextChanged, txtEAttPassword.TextChanged, txtEmailMonths.TextChanged, txtEmpAddr1.TextChanged, _
            txtEmpAddr2.TextChanged, txtEmpAddr3.TextChanged, txtEmpCellNo.TextChanged, txtEmpCity.TextChanged, txtEmpDistrict.TextChanged, _
            txtEmpEmail.TextChanged, txtEmpFatherName.TextChanged, txtEmpFirstName.TextChanged, txtEmpLastName.TextChanged, txtEmpLeavingDate.TextChanged, _
            txtEmpMiddleName.TextChanged, txtEmpPAN.TextChanged, txtEmpPIN.TextChanged, txtEmpPhone.TextChanged, txtEmpResAddr1.TextChanged, _
            txtEmpResAddr2.TextChanged, txtEmpResAddr3.TextChanged, txtEmpResDistrict.TextChanged, txtEmpResPin.TextChanged, txtEmpSTDCode.TextChanged, _
            txtEmployeeId.TextChanged, txtEmployeeSrNo.TextChanged, txtEmppassword.TextChanged, txtEmpresAddr4.TextChanged, txtEmpresCity.TextChanged, _
            txtMonthlyNote.TextChanged, txtNameOnCheck.TextChanged, txtPaymentMadeOn.TextChanged, txtRetirementAge.TextChanged, txtempJoinDate.TextChanged
        ' The flag is set while an employee's data is being loaded, so filling the fields from the
        ' database does not count as an edit. Code that loads fields must set the flag before and
        ' clear it after, or a freshly loaded employee reads as changed. This list is wider than
        ' the focus lists; it also covers the residence address, Aadhaar and cost-centre fields.
        If Not blnOrganisationDataLoadInProgress Then blnEmpDetailChanged = True
    End Sub

    ''' <summary>
    ''' Enter goes to the next field; PAN takes capitals; PIN, STD code, phone, cell number, serial
    ''' number, retirement age and e-mail months take digits only; the dates take the shortcuts of
    ''' GetCustomDate.
    ''' </summary>
    Private Sub txtEmployee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBranch.KeyPress, cboClass.KeyPress, cboDepartment.KeyPress, cboDesignation.KeyPress, cboEmpGroup.KeyPress, _
            cboEmpResStatus.KeyPress, cboEmpSex.KeyPress, cboEmpState.KeyPress, cboEmployementType.KeyPress, cboNamePrefix.KeyPress, _
            cboPaymentType.KeyPress, cboPayscaleRange.KeyPress, cboWeeklyOff.KeyPress, cboWorkingAt.KeyPress, mskEmpDOB.KeyPress, _
            mskPFApplicabledate.KeyPress, mskShiftDate.KeyPress, txtEAttPassword.KeyPress, txtEmailMonths.KeyPress, txtEmpAddr1.KeyPress, _
            txtEmpAddr2.KeyPress, txtEmpAddr3.KeyPress, txtEmpCellNo.KeyPress, txtEmpCity.KeyPress, txtEmpDistrict.KeyPress, _
            txtEmpEmail.KeyPress, txtEmpFatherName.KeyPress, txtEmpFirstName.KeyPress, txtEmpLastName.KeyPress, txtEmpLeavingDate.KeyPress, _
            txtEmpMiddleName.KeyPress, txtEmpPAN.KeyPress, txtEmpPIN.KeyPress, txtEmpPhone.KeyPress, txtEmpSTDCode.KeyPress, _
            txtEmployeeId.KeyPress, txtEmployeeSrNo.KeyPress, txtEmppassword.KeyPress, txtNameOnCheck.KeyPress, txtRetirementAge.KeyPress, _
            txtempJoinDate.KeyPress
        ' The key's character code is compared with Keys.Enter. Handled stops the Enter reaching
        ' the control. SelectNextControl moves forward through tab stops and nested controls, and
        ' wraps from the last field to the first. Exit Sub keeps Enter away from the rules below.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.SelectNextControl(sender, True, True, True, True)
            Exit Sub
        End If
        ' Control characters such as Backspace pass unchanged, so the digit-only fields still
        ' allow deleting.
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If sender Is txtEmpPAN Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        ElseIf sender Is txtEmpPIN Or sender Is txtEmpSTDCode Or sender Is txtEmpPhone Or sender Is txtEmpCellNo Or sender Is txtEmployeeSrNo Or sender Is txtRetirementAge Or sender Is txtEmailMonths Then
            ' Setting Chr(0) and Handled drops the key. For example, in the PIN field "5" is typed
            ' but "-" is dropped.
            If Not Char.IsDigit(e.KeyChar) Then e.KeyChar = Chr(0) : e.Handled = True
        ElseIf sender Is mskEmpDOB Or sender Is mskPFApplicabledate Or sender Is mskShiftDate Or sender Is txtempJoinDate Or sender Is txtEmpLeavingDate Then
            ' Each key goes to GetCustomDate first. T, t, + and - are then marked handled so they
            ' do not appear in the field. Other keys are typed as usual.
            GetCustomDate(sender, e.KeyChar)
            If InStr("Tt+-", e.KeyChar) > 0 Then e.Handled = True
        End If
    End Sub

#End Region

End Class
