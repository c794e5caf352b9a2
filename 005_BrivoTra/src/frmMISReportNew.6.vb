' Loads the current deductor's salary structure and leave structure into datasets for the report,
' using the deductor identifiers and the financial year chosen on the organisation index form.
' Each loader rebuilds StrSql, creates its adapter on cnTpForms and clears the target dataset
' before filling it.
Imports System.Data.SqlClient
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub LoadAllowancesAndDeductions()
        ' The subquery picks the latest structure year on or before the selected year, so an
        ' earlier structure is reused when the selected year has none.
        TPFormMain.StrSql = "Select * From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And  FinancialYear =(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear <=@FinancialYear)"
        TPFormMain.CheckDatabaseConnection()
        adAllowance = New System.Data.SqlClient.SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
        ' Only the first four characters of the combo text are compared, e.g. "2019-20" gives
        ' "2019".
        adAllowance.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' Clearing first stops Fill from appending to rows left by an earlier load.
        If dsAllowance.Tables.Count <> 0 Then dsAllowance.Clear()
        adAllowance.Fill(dsAllowance, "AllowancesandDeductions")
    End Sub

    Private Sub LoadLeaves()
        ' Both branches fill the same "LeavesDetails" table.
        If blnUseEmployeeWiseLeaveStructure = True Then
            ' Returns every employee-wise structure effective up to that year, not only the
            ' latest, with leave names from the master.
            TPFormMain.StrSql = "Select A.*,B.PaidLeave From [EmployeeWiseLeaveStructure] A Inner Join (Select PaidLeaveID As OrgLeaveID ,PaidLeave From OrgEmpleaveMaster Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )B  On A.PaidLeaveID=B.OrgLeaveID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.StructureEffectiveFY<=@FinancialYear Order By B.PaidLeave "

            TPFormMain.CheckDatabaseConnection()
            adLeaves = New System.Data.SqlClient.SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
            ' Unlike the other queries, this one passes the full combo text.
            adLeaves.SelectCommand.Parameters.AddWithValue("@FinancialYear", frmOrganisationIndex.cboFinancialYear.Text)
            If dsLeaves.Tables.Count <> 0 Then dsLeaves.Clear()
            adLeaves.Fill(dsLeaves, "LeavesDetails")
        Else
            ' Blank leave names and blank years are dropped.
            TPFormMain.StrSql = "Select * From [Organisation Leave Structure] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=(Select Max(FY) From  [Organisation Leave Structure] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY<=@FinancialYear ) And PaidLeave Is Not Null And PaidLeave <> '' And FY Is Not Null And FY <> '' "

            TPFormMain.CheckDatabaseConnection()
            adLeaves = New System.Data.SqlClient.SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
            adLeaves.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            If dsLeaves.Tables.Count <> 0 Then dsLeaves.Clear()
            adLeaves.Fill(dsLeaves, "LeavesDetails")
        End If
    End Sub
End Class
