Imports System.Data.SqlClient
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the arrear return from the arrears paid in the chosen month: one row per PF member
    ''' (PFApplicable = 1) with arrears, in UAN order. As for the month's own return, the PF wages
    ''' are the arrears of the pay heads the salary structure marks PF-applicable, the pension
    ''' wages are capped at 15000 and nil above age 58, the employee's share is the PF deducted on
    ''' the arrears, 8.33% of the pension wages goes to the pension fund and the rest of the share
    ''' is the employer's. The columns are those LoadArrearECRDetails shows.
    ''' </summary>
    Private Sub LoadEMPArrearPFDetails()
        ' Any error jumps to Err_Handler, which shows a message and resumes at Err_Exit to restore
        ' the cursor. An error before the binding leaves the sheet as it was.
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor
        Dim dsArrearPF As New DataSet

        ' Arrears are picked by the FY and month they were paid in. An employee can have several
        ' rows, and these are summed below.
        StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And ArrearPaidFY=@ArrearPaidFY And Upper(ArrearPaidMonth)=@ArrearPaidMonth"
        Dim adArrears As New SqlDataAdapter(StrSql, cnTpForms)
        adArrears.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidFY", Strings.Left(cboFinancialYear.Text, 4))
        adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidMonth", UCase(cboMonth.Text))
        adArrears.Fill(dsArrearPF, "Arrears")

        ' The subquery takes the latest structure year at or before the chosen FY across all
        ' heads, and only the PF-applicable heads of that year are kept. If that year marks no
        ' head PF-applicable, the arrear wages come out as 0.
        StrSql = "Select SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And PFApplicable=1 And FinancialYear=(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And FinancialYear<=@FinancialYear)"
        Dim adStructure As New SqlDataAdapter(StrSql, cnTpForms)
        adStructure.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        adStructure.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adStructure.SelectCommand.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
        adStructure.Fill(dsArrearPF, "PFHeads")

        ' Replacing the double space collapses the gap left by a missing middle name. IsNull keeps
        ' one missing part from blanking the whole name.
        StrSql = "Select A.EmployeeID,A.UAN,A.DOB,Replace(IsNull(ltrim(rtrim(A.FirstName)),'') + ' ' + IsNull(ltrim(rtrim(A.MiddleName)),'') + ' ' + IsNull(ltrim(rtrim(A.LastName)),''),'  ',' ') as FullName " & _
                 "From [EmployeeInfo] A Inner Join [Employee PFVPF Details] B On A.EmployeeID=B.EmployeeID " & _
                 "Where A.DeductorId=@DeductorId And B.DeductorAssesseeNo=@DeductorAssesseeNo And B.PFApplicable=1 Order By A.UAN"
        Dim adMembers As New SqlDataAdapter(StrSql, cnTpForms)
        adMembers.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adMembers.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adMembers.Fill(dsArrearPF, "Members")

        Dim dtECR As New DataTable
        ' These columns are added without a type, so they hold strings. ID is never filled.
        For Each strColumn As String In New String() {"ID", "UAN", "EmployeeName", "ArrearEPFWages", "ArrearEPSWages", "ArrearEDLIWages", "EmployeeEPFShare", "EmployerEPFShare", "PensionFundContribution"}
            dtECR.Columns.Add(strColumn)
        Next

        Dim dtArrears As DataTable = dsArrearPF.Tables("Arrears")
        For Each drMember As DataRow In dsArrearPF.Tables("Members").Rows
            ' Val(...).ToString turns the ID into plain number text for the filter expression.
            ' Members with no arrears in the month are skipped.
            Dim arrRows() As DataRow = dtArrears.Select("EmployeeID=" & Val(drMember("EmployeeID").ToString).ToString)
            If arrRows.Length = 0 Then Continue For
            Dim dblWages As Double = 0
            Dim dblEmployeeShare As Double = 0
            For Each drArrear As DataRow In arrRows
                dblEmployeeShare = dblEmployeeShare + Val(drArrear("ArrearPF").ToString)
                For Each drHead As DataRow In dsArrearPF.Tables("PFHeads").Rows
                    ' Each SalaryDetails value is used as the name of a column in the arrears
                    ' table. A head with no matching column adds nothing.
                    If dtArrears.Columns.Contains(drHead("SalaryDetails").ToString) Then
                        dblWages = dblWages + Val(drArrear(drHead("SalaryDetails").ToString).ToString)
                    End If
                Next
            Next
            ' Rounding to whole units happens before the zero test, so a total below 0.5 counts as
            ' nothing.
            dblWages = Math.Round(dblWages, 0)
            dblEmployeeShare = Math.Round(dblEmployeeShare, 0)
            If dblWages = 0 And dblEmployeeShare = 0 Then Continue For

            Dim dblAge As Double = 0
            ' Age is counted as whole months divided by 12. For example, 695 months gives 57.92,
            ' which is under 58, so EPS wages still apply. If either date cannot be read, the age
            ' stays 0 and the member is treated as under 58.
            If IsDate(drMember("DOB").ToString) And IsDate(mskDateFrom.Text) Then
                dblAge = DateDiff(DateInterval.Month, CDate(drMember("DOB")), CDate(mskDateFrom.Text)) / 12
            End If
            ' For example, PF wages of 12000 give EDLI and EPS wages of 12000 and a pension of
            ' Round(999.6) = 1000. An employee share of 1440 then leaves 440 for the employer,
            ' while 20000 in wages would be capped at 15000.
            Dim dblEDLIWages As Double = Math.Min(dblWages, 15000)
            Dim dblEPSWages As Double = IIf(dblAge >= 58, 0, dblEDLIWages)
            Dim dblPension As Double = Math.Round(dblEPSWages * 0.0833, 0, MidpointRounding.AwayFromZero)

            Dim drECR As DataRow = dtECR.NewRow
            drECR("UAN") = drMember("UAN").ToString
            drECR("EmployeeName") = drMember("FullName").ToString.Trim
            drECR("ArrearEPFWages") = dblWages
            drECR("ArrearEPSWages") = dblEPSWages
            drECR("ArrearEDLIWages") = dblEDLIWages
            drECR("EmployeeEPFShare") = dblEmployeeShare
            ' When the PF deducted is less than the pension part, the employer share is held at 0
            ' instead of going negative.
            drECR("EmployerEPFShare") = Math.Max(dblEmployeeShare - dblPension, 0)
            drECR("PensionFundContribution") = dblPension
            dtECR.Rows.Add(drECR)
        Next

        ' The message is only a notice, and the empty table is still bound, which clears the
        ' sheet.
        If dtECR.Rows.Count = 0 Then MsgBox("Arrears with PF are not present for this Month")
        sprArrearECR_Sheet1.DataSource = dtECR
        ' Ten blank rows are added below the bound data.
        sprArrearECR_Sheet1.RowCount = sprArrearECR_Sheet1.RowCount + 10

Err_Exit:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - LoadEMPArrearPFDetails :-" & Err.Description)
        Resume Err_Exit
    End Sub

End Class
