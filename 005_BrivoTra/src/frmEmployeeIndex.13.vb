Imports System.Data.SqlClient
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

#Region "Business SMS"
    ' The SMS menu of the employee list, as the deductee index has it. List columns: 0 holds
    ' MarkForSMS (a null reads as 1, not marked), 2 the EmployeeId, 4 the name, 6 the cell number.

    Private Sub mnuMarkForSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMarkForSMS.Click
        On Error GoTo UpdateErrors
        ' An employee edit in progress must be updated first. Each SMS menu item stops in the same
        ' way.
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If lstAssesseeDisplay.Items.Count = 0 OrElse lstAssesseeDisplay.SelectedItems.Count = 0 Then
            MsgBox("Select Employee", MsgBoxStyle.Information)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' Toggles the mark of the selected employee.
        Dim itmEmployee As ListViewItem = lstAssesseeDisplay.SelectedItems.Item(0)
        ' A marked employee becomes 1, unmarked. Any other value, including 1, becomes marked. An
        ' empty cell reads as 0 through Val, so it also becomes marked.
        Dim intNewStatus As Integer = IIf(Val(itmEmployee.SubItems(0).Text) = BusinessSMSStatus.MarkForSMS, 1, BusinessSMSStatus.MarkForSMS)
        StrSql = "Update [EmployeeInfo] Set MarkForSMS=@MarkForSMS Where DeductorId=@DeductorId And EmployeeId=@EmployeeId"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@MarkForSMS", intNewStatus)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intOrganisationID)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", Val(itmEmployee.SubItems(2).Text))
        sqlCmdTPForms.ExecuteNonQuery()
        ' The list changes only after the update succeeds. An error jumps to UpdateErrors before
        ' this line, so the list keeps the old mark.
        itmEmployee.SubItems(0).Text = intNewStatus.ToString
UpdateExit:
        Cursor = Cursors.Default
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Exit Sub
UpdateErrors:
        LogError(Err.Description, "mnuMarkForSMS_Click", True)
        Resume UpdateExit
    End Sub

    ''' <summary>
    ''' The cell numbers of the listed employees, comma-separated; only the marked ones when
    ''' blnMarkedOnly is set. Blank numbers are left out.
    ''' </summary>
    Friend Function ListedPhoneNos(ByVal blnMarkedOnly As Boolean) As String
        Dim strPhoneNos As String = ""
        For Each itmEmployee As ListViewItem In lstAssesseeDisplay.Items
            ' The Count test skips rows that have no cell-number column. Blank numbers are also
            ' skipped.
            If itmEmployee.SubItems.Count > 6 AndAlso Trim(itmEmployee.SubItems(6).Text) <> "" Then
                If Not blnMarkedOnly OrElse Val(itmEmployee.SubItems(0).Text) = BusinessSMSStatus.MarkForSMS Then
                    ' For example, the numbers "98", blank and "97" give "98,97".
                    strPhoneNos = IIf(strPhoneNos = "", "", strPhoneNos & ",") & Trim(itmEmployee.SubItems(6).Text)
                End If
            End If
        Next
        Return strPhoneNos
    End Function

    Private Sub ShowBusinessSMS(ByVal strPhoneNos As String)
        ' An empty number list shows a message, and the SMS form is not opened.
        If Trim(strPhoneNos) = "" Then
            MsgBox("Invalid Phone No(s).", MsgBoxStyle.Information)
            Exit Sub
        End If
        frmBusinessSMS.DefInstance.AxBsSendSMS1.PhoneNos = strPhoneNos
        frmBusinessSMS.DefInstance.Show()
        frmBusinessSMS.DefInstance.BringToFront()
    End Sub

    Private Sub mnuSendSMStoAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMStoAll.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ShowBusinessSMS(ListedPhoneNos(False))
    End Sub

    Private Sub mnuSendSMSToMarked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMSToMarked.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ShowBusinessSMS(ListedPhoneNos(True))
    End Sub

    Private Sub mnuSendSMSToSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMSToSelected.Click
        If blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' "Selected" sends to the cell number in the employee's edit field, not to the list's
        ' selection.
        ShowBusinessSMS(txtEmpCellNo.Text)
    End Sub
#End Region
End Class
