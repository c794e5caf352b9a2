' Clears the salary-slip email status for each employee listed in the payment summary grid, for
' the chosen deductor, year and month. It then whitens each row and zeroes its entry in the
' per-row status array.
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub ResetMailStatusForAllEmployeeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetMailStatusForAllEmployeeToolStripMenuItem.Click
        ' Any failure shows the error text and exits, so rows updated before the error keep their
        ' cleared status.
        On Error GoTo ErrHand
        Dim i As Integer

        ' The last non-empty row is skipped; five non-empty rows give i from 0 to 3.
        For i = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
            StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=0 Where DeductorAssesseeNo=@DeductorAssesseeNo" _
                    & " And EmployeeID=@EmployeeID And  FY=@FY" _
                    & " And SalMonth=@SalMonth"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(i, 0).Text.ToString)
            ' FY matches only the first four characters of the selected year text.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
            ' A timeout of zero lets the update wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            sqlCmdTPForms = Nothing
            sprpaymentSummary_Sheet1.Rows(i).BackColor = Color.White
            ' This array is indexed by grid row, so it must stay aligned with the sheet's row
            ' order.
            intPayslipEmailStatus(i) = 0
        Next
L0:
        Exit Sub
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Structure LeavesDeducted
        Public LeaveType() As String
        Public LeaveTaken() As Double
    End Structure

End Class
