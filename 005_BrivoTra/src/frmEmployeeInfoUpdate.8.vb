Imports System.Data.SqlClient

Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each filter reloads the employees; while the form loads, Load sets them all and loads once.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged, cboClass.SelectedIndexChanged, _
            cboDepartment.SelectedIndexChanged, cboWorkingAT.SelectedIndexChanged, cboFilterby.SelectedIndexChanged
        ' Load sets blnFormLoad while it fills the five filters, so their change events don't each
        ' trigger a reload.
        If blnFormLoad Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        LoadEmployeeDetails()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' An edited row is what the save writes; the save button shows there is something to save.
    ''' </summary>
    Private Sub sprEmployeeInfo_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeInfo.EditChange
        ' Only the font is changed here, as a visual cue; the edited rows themselves stay in the
        ' sheet until saved.
        btnSaveEmpDet.Font = New Font(btnSaveEmpDet.Font, FontStyle.Bold)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' A printing failure is ignored without any message.
        On Error Resume Next
        ' The heading carries the financial year, and the footer carries today's date.
        PrintSpreadSheet(sprEmployeeInfo, "Employee Details for F.Y." & strFY, "Generated On:" & Today.ToString)
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ExportoExcel(sprEmployeeInfo)
    End Sub

    Private Sub btnClosee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosee.Click
        Me.Close()
    End Sub

    Private Sub btnCloseESIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseESIC.Click
        ' Closing hides the ESIC panel without saving it.
        pnlESIC.Visible = False
    End Sub

#Region "PF / VPF and ESIC panels"

    ''' <summary>
    ''' The bank (44), PF / VPF (45) or ESIC (46) panel of one employee, as the button of the
    ''' employee's row opens it. An employee the filters leave off the sheet opens none.
    ''' </summary>
    Friend Sub ShowEmployeePanel(ByVal lnEmployeeID As Long, ByVal intColumn As Integer)
        ' The employee is searched for by the numeric value of column 2, and the first matching
        ' row is used.
        For intRow As Integer = 0 To sprEmployeeInfo_Sheet1.RowCount - 1
            If Val(sprEmployeeInfo_Sheet1.Cells(intRow, 2).Text) = lnEmployeeID Then
                ' All three panels are hidden first, so only the one being opened shows.
                pnlBankdet.Visible = False
                pnlPFVPF.Visible = False
                pnlESIC.Visible = False
                ' loadESICDetails and the panel saves take the employee from ActiveRowIndex, so
                ' the active cell is set before the click handler is called directly.
                sprEmployeeInfo_Sheet1.SetActiveCell(intRow, intColumn)
                sprEmployeeInfo_ButtonClicked(sprEmployeeInfo, New FarPoint.Win.Spread.EditorNotifyEventArgs(intRow, intColumn))
                Exit Sub
            End If
        Next
    End Sub

    Private Sub chkEmpPFApplicable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmpPFApplicable.Click, chkEmpVPFApplicable.Click
        ' One handler serves both checkboxes. The PF fields follow the PF tick.
        txtEmployeePFAccountNo.Enabled = chkEmpPFApplicable.Checked
        mskPFRegistrationDate.Enabled = chkEmpPFApplicable.Checked
        mskPFSettlementDate.Enabled = chkEmpPFApplicable.Checked
        txtPFMaxAmount.Enabled = chkEmpPFApplicable.Checked
        chkFixPFTo15000.Enabled = chkEmpPFApplicable.Checked
        chkAlwaysClaculatePFOnBasicOnly.Enabled = chkEmpPFApplicable.Checked
        ' VPF is paid only on top of PF.
        If Not chkEmpPFApplicable.Checked Then chkEmpVPFApplicable.Checked = False
        ' The VPF fields are set after VPF is forced off. Unticking PF therefore disables them
        ' too.
        chkEmpVPFApplicable.Enabled = chkEmpPFApplicable.Checked
        txtVPFRate.Enabled = chkEmpVPFApplicable.Checked
        txtVPFAmount.Enabled = chkEmpVPFApplicable.Checked
        mskVPFDate.Enabled = chkEmpVPFApplicable.Checked
    End Sub

    Private Sub chkESICApplicable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkESICApplicable.Click
        ' The ESIC number and date can be edited only while ESIC is ticked.
        txtESICRegNo.Enabled = chkESICApplicable.Checked
        mskESICDate.Enabled = chkESICApplicable.Checked
    End Sub

    ''' <summary>
    ''' Writes the panel into the employee's [Employee PFVPF Details] row (made when missing), in
    ''' the values loadPFVPFDetails reads back: PFApplicable 1 or 2, VPFApplicable 1 or 2.
    ''' </summary>
    Private Sub btnSavePFVPFDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePFVPFDet.Click
        On Error GoTo L1
        ' The employee comes from column 2 of the active row. A blank row, such as an empty one at
        ' the bottom, saves nothing.
        Dim strEmployeeID As String = sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 2).Text
        If Trim(strEmployeeID) = "" Then Exit Sub
        ' Slashes are stripped so that an untouched date mask counts as blank. A blank date is
        ' accepted, and the date is checked only when PF is ticked.
        If chkEmpPFApplicable.Checked And Trim(Replace(mskPFRegistrationDate.Text, "/", "")) <> "" And Not IsDate(mskPFRegistrationDate.Text) Then
            MsgBox("Invalid PF registration date.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' SqlCommandBuilder later derives the Insert or Update from this Select *.
        Dim daPFVPF As New SqlDataAdapter("Select * From [Employee PFVPF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID", cnTpForms)
        daPFVPF.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        daPFVPF.SelectCommand.Parameters.AddWithValue("@EmployeeID", strEmployeeID)
        Dim dtPFVPF As New DataTable
        daPFVPF.Fill(dtPFVPF)
        Dim drPFVPF As DataRow
        ' With no stored row a new one is added, so Update inserts it; otherwise the existing row
        ' is changed and updated.
        If dtPFVPF.Rows.Count = 0 Then
            drPFVPF = dtPFVPF.NewRow
            drPFVPF("DeductorAssesseeNo") = intDeductorAssesseeNo
            drPFVPF("EmployeeID") = strEmployeeID
            dtPFVPF.Rows.Add(drPFVPF)
        Else
            drPFVPF = dtPFVPF.Rows(0)
        End If
        drPFVPF("PFApplicable") = IIf(chkEmpPFApplicable.Checked, 1, 2)
        drPFVPF("PFAccountNo") = txtEmployeePFAccountNo.Text
        ' Dates are stored as the mask's text.
        drPFVPF("PFRegistrationDate") = mskPFRegistrationDate.Text
        drPFVPF("PFSettlementDate") = mskPFSettlementDate.Text
        ' Val turns blank or non-numeric text into 0.
        drPFVPF("PFMaxAmount") = Val(txtPFMaxAmount.Text)
        drPFVPF("VPFApplicable") = CInt(IIf(chkEmpVPFApplicable.Checked, VPFApplicable.VPF_Applicavle, VPFApplicable.VPF_NotApplicable))
        drPFVPF("VPFRate") = Val(txtVPFRate.Text)
        drPFVPF("VPFAmount") = Val(txtVPFAmount.Text)
        drPFVPF("VPFDate") = mskVPFDate.Text
        drPFVPF("FixPFTo15000") = chkFixPFTo15000.Checked
        drPFVPF("AlwaysClaculatePFOnBasicOnly") = chkAlwaysClaculatePFOnBasicOnly.Checked
        ' The builder attached to the adapter supplies the Insert and Update commands that Update
        ' uses.
        Dim cbPFVPF As New SqlCommandBuilder(daPFVPF)
        daPFVPF.Update(dtPFVPF)
        ' intPFApplicable is set to the saved 1 or 2, so the rest of the form sees the new PF
        ' state.
        intPFApplicable = drPFVPF("PFApplicable")
        pnlPFVPF.Visible = False
        MsgBox("PF / VPF Details Modified Sucessfully", MsgBoxStyle.Information)
L0:     Exit Sub
' On error the failure is logged and the panel stays open, without the success message.
L1:     LogError(Err.Description, "frmEmployeeInfoUpdate - btnSavePFVPFDet_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the panel into the employee's [Employee ESIC Details] row (made when missing), in
    ''' the values loadESICDetails reads back.
    ''' </summary>
    Private Sub btnSaveESIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveESIC.Click
        On Error GoTo L1
        Dim strEmployeeID As String = sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 2).Text
        If Trim(strEmployeeID) = "" Then Exit Sub
        ' The ESIC date follows the same rule as the PF date: it may be blank, and it is checked
        ' only when ESIC is ticked.
        If chkESICApplicable.Checked And Trim(Replace(mskESICDate.Text, "/", "")) <> "" And Not IsDate(mskESICDate.Text) Then
            MsgBox("Invalid ESIC date.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim daESIC As New SqlDataAdapter("Select * From [Employee ESIC Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID", cnTpForms)
        daESIC.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        daESIC.SelectCommand.Parameters.AddWithValue("@EmployeeID", strEmployeeID)
        Dim dtESIC As New DataTable
        daESIC.Fill(dtESIC)
        Dim drESIC As DataRow
        If dtESIC.Rows.Count = 0 Then
            drESIC = dtESIC.NewRow
            drESIC("DeductorAssesseeNo") = intDeductorAssesseeNo
            drESIC("EmployeeID") = strEmployeeID
            dtESIC.Rows.Add(drESIC)
        Else
            drESIC = dtESIC.Rows(0)
        End If
        ' ESIC stores 1 or 0, unlike PF's 1 or 2. loadESICDetails accepts 1 or "True" as
        ' applicable.
        drESIC("ESICApplicable") = IIf(chkESICApplicable.Checked, 1, 0)
        drESIC("ESICID") = txtESICRegNo.Text
        ' The effective date is stored as the mask's text.
        drESIC("ESICEffectiveDate") = mskESICDate.Text
        Dim cbESIC As New SqlCommandBuilder(daESIC)
        daESIC.Update(dtESIC)
        ' The panel closes only when the update succeeded; the error path skips this.
        pnlESIC.Visible = False
        MsgBox("ESIC Details Modified Sucessfully", MsgBoxStyle.Information)
L0:     Exit Sub
L1:     LogError(Err.Description, "frmEmployeeInfoUpdate - btnSaveESIC_Click", True)
        Resume L0
    End Sub

#End Region

End Class
