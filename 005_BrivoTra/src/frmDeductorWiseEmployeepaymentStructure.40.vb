' Exports ESIC wage data for one month into an Excel template and computes per-employee production
' and attendance allowances from slab tables. It also wires menu items, links and button hover
' effects on the form. The export copies a template workbook next to the executable and builds a
' wage expression from the salary heads flagged for ESIC in the newest applicable financial year.
' It then queries that month's salary rows joined with employee details and writes one worksheet
' row per employee. Both slab lookups first look for a row of the selected year at or before the
' selected month, then fall back to the newest row of the same or an earlier year. All of this
' relies on shared form-level state: StrSql, the cnTpForms connection, intDeductorId,
' intDeductorAssesseeNo and the financial year and month combo boxes.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.Shared

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sheet 1 of the copied template from row 2 down, one row per ESIC-liable employee, and
    ''' leaves Excel open and visible for the user to review and save.
    ''' </summary>
    Private Sub ESICTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ESICTemplateToolStripMenuItem.Click
        On Error GoTo L1

        Dim strsource As String = System.Windows.Forms.Application.StartupPath + "\Template"
        Dim strDestination As String = System.Windows.Forms.Application.StartupPath
        ' The template is copied from the Template subfolder into the startup folder, and that
        ' copy is what gets opened and filled below.
        Call CopyDirectory(strsource, strDestination, "MC_Template1.xls")

        Dim strFileName As String = String.Empty

        Dim ApplicationName As Excel.Application
        Dim WorkbookValue As Excel.Workbook
        Dim WorksheetValue As Excel.Worksheet

        Dim strFinancialYear As String = String.Empty
        Dim strESICSalaryDetails As String = String.Empty

        Dim sdaESIC As New SqlClient.SqlDataAdapter
        Dim dsESIC As New DataSet
        Dim dtESIC As New DataTable

        Dim intRowIndex As Integer = 0

        Dim i As Integer = 0

        ApplicationName = New Excel.Application
        strFileName = System.Windows.Forms.Application.StartupPath & "\MC_Template1.xls"

        WorkbookValue = ApplicationName.Workbooks.Open(strFileName)
        ApplicationName.Visible = True
        WorkbookValue.Activate()
        WorksheetValue = ApplicationName.Sheets(1)

        ' Acts as a marker meaning that no financial year has been picked yet; the first row read
        ' replaces it with that row's year.
        strFinancialYear = "-1"


        ' Rows are sorted newest year first, so the first rows read belong to the latest year not
        ' after the selected one. @FY is the first four characters of the financial year combo
        ' text.
        StrSql = "Select Distinct SalaryDetails,FinancialYear From [Deductor Salary Structure]" & _
         " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And " & _
         " FinancialYear<=@FY And SalaryDetails Is Not Null" & _
         " And SalaryDetails <> '' And ComputeESICON=1 Order By FinancialYear DESC"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows = True Then
            While sqlReaderTPForms.Read
                ' Only heads of that first year are joined into the expression. For example, rows
                ' (2023, Basic), (2023, DA), (2022, HRA) yield "ISNULL([Basic],0) + Isnull( [DA],
                ' 0)", and the loop stops at 2022.
                If strFinancialYear = "-1" Then strFinancialYear = sqlReaderTPForms.Item("FinancialYear")
                If strFinancialYear = sqlReaderTPForms.Item("FinancialYear") Then
                    If strESICSalaryDetails = "" Then
                        strESICSalaryDetails = "ISNULL([" & sqlReaderTPForms.Item("SalaryDetails") & "],0)"
                    Else
                        strESICSalaryDetails = strESICSalaryDetails & " + Isnull( [" & sqlReaderTPForms.Item("SalaryDetails") & "], 0)"
                    End If
                Else
                    Exit While
                End If
            End While
        End If
        ' The reader is closed before any further command is run on the shared connection.
        sqlReaderTPForms.Close()
        If blnConsiderOTInPFPTESIC = True Then
            strESICSalaryDetails = strESICSalaryDetails & " + Isnull( [Overtime], 0)"
        End If
        ' When no ESIC heads were found and overtime is not considered, no salary query runs and
        ' dsESIC gets no table.
        If strESICSalaryDetails <> "" Then
            StrSql = ""
            ' The inner query keeps employees who are flagged ESIC-applicable and have an ESIC
            ' amount above zero for the month. The right join attaches their names, leaving date
            ' and grouping fields from EmployeeInfo, and the outer Where then keeps only this
            ' deductor's employees.
            StrSql = " select Q.*,(IsNull(P.FirstName,'')+ ' ' + IsNull(P.MiddleName,'') + ' ' + IsNull(P.LastName,'')) as FullName" & _
                                ",IsNull(P.LeavingDate,'') as LeavingDate,P.Branch,P.Department,P.[Group],P.WorkingAT " & _
                                 " from [EmployeeInfo] P " & _
                                 " Right Join " & _
                                 " ( " & _
                                 " select A.EmployeeID," & strESICSalaryDetails & " As Wages,ActualWorkingDays,B.ESICID,B.ESICApplicable" & _
                                 " from [Monthly Salary Details] as A " & _
                                 " Left Join " & _
                                 " [Employee ESIC Details] as B " & _
                                 " on  " & _
                                 " A.DeductorAssesseeNo = B.DeductorAssesseeNo " & _
                                 " AND A.EmployeeID = B.EmployeeID" & _
                                 " where " & _
                                 " B.ESICApplicable = 1 And A.ESIC > 0 And " & _
                                 " A.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & _
                                 " And A.FY= @FY" & _
                                 " And Upper(A.SalMonth)=@SalMonth " & _
                                 " ) Q " & _
                                 " on Q.EmployeeID = P.EmployeeId" & _
                                " Where DeductorId = " & intDeductorId.ToString
            ' Index 0 or -1 in each filter combo means no filter. Any other selection appends a
            ' parameterised condition on the matching employee field.
            Select Case cboBranch.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And P.Branch=@Branch"
            End Select
            Select Case cboDepartment.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And P.Department=@Department"
            End Select
            Select Case cboClass.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And P.[Group]=@Group"
            End Select
            Select Case cboWorkingAT.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And P.WorkingAT=@WorkingAT"
            End Select
            StrSql = StrSql & " Order by FullName"
            CheckDatabaseConnection()
            sdaESIC = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' All four filter parameters are added whether or not their clause was appended.
            sdaESIC.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' The stored month is upper-cased before comparison, so it matches only when the combo
            ' text is itself upper case.
            sdaESIC.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
            sdaESIC.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            sdaESIC.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
            sdaESIC.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
            sdaESIC.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
            dsESIC.Clear()
            sdaESIC.Fill(dsESIC, "ESICDetails")
        End If

        Dim rowESIC As DataRow

        ' Writing starts at row 2, leaving row 1 of the template untouched.
        intRowIndex = 2

        ' From here a failing cell write is skipped and the loop carries on with the next value.
        On Error Resume Next

        For i = 0 To dsESIC.Tables(0).Rows.Count - 1
            rowESIC = dsESIC.Tables(0).Rows(i)
            WorksheetValue.Cells(intRowIndex, 1).Value2 = IIf(IsDBNull(rowESIC("ESICID")) = True, "", rowESIC("ESICID"))
            WorksheetValue.Cells(intRowIndex, 2).Value2 = IIf(IsDBNull(rowESIC("FullName")) = True, "", rowESIC("FullName"))
            ' Column 3 gets actual working days rounded to 2 decimals, and column 4 gets the
            ' computed wage sum. Column 5 is not written.
            WorksheetValue.Cells(intRowIndex, 3).Value2 = Math.Round(IIf(IsDBNull(rowESIC("ActualWorkingDays")) = True, 0, rowESIC("ActualWorkingDays")), 2) 'PreSent
            WorksheetValue.Cells(intRowIndex, 4).Value2 = IIf(IsDBNull(rowESIC("Wages")) = True, 0, rowESIC("Wages"))
            ' The query maps a null leaving date to an empty string. Placeholder values such as "
            ' /  /    " or a single space are also written as blank.
            WorksheetValue.Cells(intRowIndex, 6).Value2 = IIf(IsDBNull(rowESIC("LeavingDate")) = True, "", IIf(rowESIC("LeavingDate").ToString = "  /  /    " Or rowESIC("LeavingDate").ToString = " ", "", rowESIC("LeavingDate")))
            intRowIndex = intRowIndex + 1
        Next
L0:
        Exit Sub
' Closes the shared reader if it is still open, so a later command on cnTpForms is not blocked by
' it.
L1:
        MsgBox("Error at frmDeductorWiseEmployeepaymentstructure-ESICTemplateToolStripMenuItem_Click" & Err.Description)
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies one named file, not a directory. VB FileCopy overwrites an existing destination file
    ''' and raises an error if the source file is absent.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, ByVal strFileName As String)
        FileCopy(SourcePath & "\" & strFileName, DestPath & "\" & strFileName)
    End Sub

    Private Sub sprAttaindenceReg_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAttaindenceReg.CellClick

    End Sub

    ''' <summary>
    ''' Opens a published notification document through explorer; any failure to launch is ignored.
    ''' </summary>
    Private Sub lnkPTChange_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPTChange.LinkClicked
        On Error Resume Next
        Shell("explorer http://www.mahavat.gov.in/Mahavat/MyFold/DOWNLOADS/NOTIFICATIONS/KNOW_NOTIFI_PTA/KNOW_NOTIFI_PTA_04_30_15_3_4_48PM.pdf", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Returns the production allowance for an efficiency percentage from the employee's slab row.
    ''' Efficiency above 80 up to 81 uses the 75 column, and 81.01 or more uses the 100 column.
    ''' Anything else gives 0: for example 80 gives 0, 80.5 gives the 75 amount, 81.005 gives 0 and
    ''' 95 gives the 100 amount. On an error it returns 0.
    ''' </summary>
    Private Function GetProductionAllowance(ByVal strEmployeeID As String, ByVal dblEfficiency As Double) As Double
        On Error GoTo L1

        Dim dblProductionAllowance As Double = 0
        Dim sdaTemp As New SqlClient.SqlDataAdapter
        Dim dsTemp As New DataSet
        Dim dtTemp As New DataTable
        Dim FoundRows As DataRow()
        Dim drTemp As DataRow


        ' Loads every slab row for this deductor and employee once, then picks the right row in
        ' memory with DataTable.Select.
        StrSql = "Select * From [Attendance Allowance Slab] Where DeductorID =" & intDeductorId.ToString & " And EmployeeID=@EmployeeID"

        CheckDatabaseConnection()
        sdaTemp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sdaTemp.SelectCommand.Parameters.AddWithValue("@EmployeeID", strEmployeeID)
        sdaTemp.Fill(dsTemp, "Slab")

        dtTemp = dsTemp.Tables("Slab")

        ' First search: rows whose FY equals the full financial year combo text and whose MonthNo
        ' is at or before the month combo's index, latest month first.
        FoundRows = dtTemp.Select("FY='" & cboFinancialYear.Text & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo Desc")
        If FoundRows.Length > 0 Then
            drTemp = FoundRows(0)
            If dblEfficiency > 80 And dblEfficiency <= 81 Then
                dblProductionAllowance = Val(drTemp("ProductionAllow75Amt").ToString)
            ElseIf dblEfficiency >= 81.01 Then
                dblProductionAllowance = Val(drTemp("ProductionAllow100Amt").ToString)
            End If
            Return dblProductionAllowance
        End If
        ' Fallback: FY compared as text at or before the selected year, newest year and month
        ' first. The first search found nothing at or before the selected month, so a row of the
        ' selected year with a later month sorts first here if one exists.
        FoundRows = dtTemp.Select("FY<='" & cboFinancialYear.Text & "'", "FY Desc,MonthNo Desc")
        If FoundRows.Length > 0 Then
            drTemp = FoundRows(0)
            If dblEfficiency > 80 And dblEfficiency <= 81 Then
                dblProductionAllowance = Val(drTemp("ProductionAllow75Amt").ToString)
            ElseIf dblEfficiency >= 81.01 Then
                dblProductionAllowance = Val(drTemp("ProductionAllow100Amt").ToString)
            End If
            Return dblProductionAllowance
        End If
        ' Neither search found a slab row, so no allowance applies.
        Return 0
L0:
        Exit Function
L1:
        MsgBox("Error at frmDeductorWiseEmployeepaymentStructure-GetProductionAllowance:" & Err.Description)
        Resume L0
    End Function

    ''' <summary>
    ''' Sets two ByRef outputs, the per-day attendance allowance and an extra fixed monthly amount,
    ''' from the slab band that the month's attendance days fall into. It uses the same two-step row
    ''' search as GetProductionAllowance. If an error occurs before they are assigned, both outputs
    ''' keep the values the caller passed in.
    ''' </summary>
    Private Sub GetAttendanceAllowanceSlabRate(ByVal strEmployeeID As String, ByVal dblPresenty As Double, ByRef dblAttendanceSlab As Double, ByRef dblAddMonthlyFixAmt As Double)

        On Error GoTo L1

        Dim sdaTemp As New SqlClient.SqlDataAdapter
        Dim dsTemp As New DataSet
        Dim dtTemp As New DataTable
        Dim FoundRows As DataRow()
        Dim drTemp As DataRow


        StrSql = "Select * From [Attendance Allowance Slab] Where DeductorID =" & intDeductorId.ToString & " And EmployeeID=@EmployeeID"

        CheckDatabaseConnection()
        sdaTemp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sdaTemp.SelectCommand.Parameters.AddWithValue("@EmployeeID", strEmployeeID)
        sdaTemp.Fill(dsTemp, "Slab")

        dtTemp = dsTemp.Tables("Slab")
        FoundRows = dtTemp.Select("FY='" & cboFinancialYear.Text & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo Desc")
        If FoundRows.Length > 0 Then
            drTemp = FoundRows(0)
            ' February uses thresholds one day lower than other months. There are gaps between
            ' bands, so for example 24.1 days in March gives 0, and 23.1 days in February also
            ' gives 0.
            If cboMonth.Text.ToUpper <> "FEB" Then
                ' Slab 1 needs 24.25 days or more, slab 2 needs 23.25 to 24 days and slab 3
                ' needs 22 to 23 days. Anything else sets both outputs to 0.
                If dblPresenty >= 24.25 Then
                    dblAttendanceSlab = Val(drTemp("Slab1PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab1AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 23.25 And dblPresenty <= 24 Then
                    dblAttendanceSlab = Val(drTemp("Slab2PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab2AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 22 And dblPresenty <= 23 Then
                    dblAttendanceSlab = Val(drTemp("Slab3PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab3AddMonthlyFixAmt").ToString)
                Else
                    dblAttendanceSlab = 0
                    dblAddMonthlyFixAmt = 0
                End If
                Exit Sub
            Else
                ' February bands: slab 1 from 23.25 days, slab 2 from 22.25 to 23 and slab 3 from
                ' 21.25 to 22.
                If dblPresenty >= 23.25 Then
                    dblAttendanceSlab = Val(drTemp("Slab1PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab1AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 22.25 And dblPresenty <= 23 Then
                    dblAttendanceSlab = Val(drTemp("Slab2PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab2AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 21.25 And dblPresenty <= 22 Then
                    dblAttendanceSlab = Val(drTemp("Slab3PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab3AddMonthlyFixAmt").ToString)
                Else
                    dblAttendanceSlab = 0
                    dblAddMonthlyFixAmt = 0
                End If
                Exit Sub
            End If
        End If
        ' Fallback row from the same or an earlier year, with the same month-dependent bands
        ' applied to it.
        FoundRows = dtTemp.Select("FY<='" & cboFinancialYear.Text & "'", "FY Desc,MonthNo Desc")
        If FoundRows.Length > 0 Then
            drTemp = FoundRows(0)
            If cboMonth.Text.ToUpper <> "FEB" Then
                If dblPresenty >= 24.25 Then
                    dblAttendanceSlab = Val(drTemp("Slab1PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab1AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 23.25 And dblPresenty <= 24 Then
                    dblAttendanceSlab = Val(drTemp("Slab2PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab2AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 22 And dblPresenty <= 23 Then
                    dblAttendanceSlab = Val(drTemp("Slab3PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab3AddMonthlyFixAmt").ToString)
                Else
                    dblAttendanceSlab = 0
                    dblAddMonthlyFixAmt = 0
                End If
                Exit Sub
            Else
                If dblPresenty >= 23.25 Then
                    dblAttendanceSlab = Val(drTemp("Slab1PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab1AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 22.25 And dblPresenty <= 23 Then
                    dblAttendanceSlab = Val(drTemp("Slab2PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab2AddMonthlyFixAmt").ToString)
                ElseIf dblPresenty >= 21.25 And dblPresenty <= 22 Then
                    dblAttendanceSlab = Val(drTemp("Slab3PerDayAllowance").ToString)
                    dblAddMonthlyFixAmt = Val(drTemp("Slab3AddMonthlyFixAmt").ToString)
                Else
                    dblAttendanceSlab = 0
                    dblAddMonthlyFixAmt = 0
                End If
                Exit Sub
            End If
        End If

        ' The employee has no slab rows at all, so both outputs are cleared.
        dblAttendanceSlab = 0
        dblAddMonthlyFixAmt = 0
L0:
        Exit Sub

L1:
        MsgBox("Error at frmDeductorWiseEmployeepaymentStructure-GetAttendanceAllowanceSlabRate:" & Err.Description)
        Resume L0
    End Sub

    Private Sub txtEmpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpCode.KeyPress
        ' Pressing Enter in the employee code box reruns the month selection handler, which
        ' reloads the data for the entered code.
        If Asc(e.KeyChar) = Keys.Enter Then cboMonth_SelectedIndexChanged(sender, e)
    End Sub


    Private Sub DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Click
        On Error Resume Next

        ' Opens the attendance import template in the browser through explorer; launch errors are
        ' ignored.
        Shell("explorer http://products.example/Temp/EnterPrize/Import%20Attence%20Template%20Veltetra.xls", vbMaximizedFocus)
    End Sub

    Private Sub DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Click
        On Error Resume Next

        ' Opens the variable allowance and deduction import template in the same way, also
        ' ignoring launch errors.
        Shell("explorer http://products.example/Temp/EnterPrize/Import%20Variable%20Allowance%20and%20Deduction%20Veltetra.xls", vbMaximizedFocus)
    End Sub

    Private Sub btnImportAllowanceAndDeductionTemplate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportAllowanceAndDeductionTemplate.MouseHover
        ' Hover styling is applied only when the colour theme is on, and the shared effect helper
        ' on frmAttaindenceRegForm is reused.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnImportAllowanceAndDeductionTemplate)
        End If
    End Sub

    Private Sub butImportAttendanceTemplate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImportAttendanceTemplate.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butImportAttendanceTemplate)
        End If
    End Sub

    Private Sub butSaveAttendanceDetails_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSaveAttendanceDetails.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butSaveAttendanceDetails)
        End If
    End Sub

    Private Sub btnImportAllowanceAndDeductionTemplate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportAllowanceAndDeductionTemplate.MouseLeave
        ' Restores the button's normal look through the shared leave helper, again only when the
        ' colour theme is on.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnImportAllowanceAndDeductionTemplate)
        End If
    End Sub

    Private Sub butImportAttendanceTemplate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImportAttendanceTemplate.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butImportAttendanceTemplate)
        End If
    End Sub

    Private Sub btnImportAllowanceAndDeductionTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportAllowanceAndDeductionTemplate.Click
        ' All import work is delegated to ImportVariableAllowanceAndDeduction.
        ImportVariableAllowanceAndDeduction()
    End Sub

End Class
