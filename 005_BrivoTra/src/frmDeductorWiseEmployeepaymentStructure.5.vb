' Replaces one month's saved attendance for a deductor with the rows now shown in the attendance
' grid. It first deletes the stored rows for the chosen month and for employees who match the
' branch, department, group and PF/ESIC filters. It then inserts one row per filled grid row. The
' fixed columns are followed by a variable set of extra columns whose names come from the grid's
' header. Errors are logged, and the cursor and form state are restored on both the success and
' the failure path.
Option Explicit On
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#End Region
    Private Sub SaveEmployeeAttaindenceInfo()
        ' Any runtime error jumps to the logging block, which then resumes at the shared cleanup.
        On Error GoTo Line1
        Dim cmdUpdate As SqlCommand
        Dim intAddInColumn As Integer
        Dim sql As String, strInsertSql As String, strAddInValues As String, j As Integer, intColumn As Integer
        CheckDatabaseConnection()
        cmdUpdate = New SqlCommand
        ' The subquery limits the delete to employees of this deductor, so rows for employees
        ' outside the current filters are left alone.
        StrSql = "Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And MonthName=@MonthName And EmployeeID In  (Select EmployeeID From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' Index 0 or -1 (the first entry, or nothing selected) adds no condition. Any other index
        ' compares the upper-cased column with the upper-cased combo text.
        Select Case cboBranch.SelectedIndex
            Case 0, -1
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And Upper(Branch)=@Branch"
        End Select
        Select Case cboDepartment.SelectedIndex
            Case 0, -1
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And Upper(Department)=@Department"
        End Select
        Select Case cboClass.SelectedIndex
            Case 0, -1
                StrSql = StrSql
            Case Else
                StrSql = StrSql & " And Upper([Group])=@Group"
        End Select
        ' Index 1 keeps PF-applicable employees and 2 keeps the rest. Index 3 keeps
        ' ESIC-applicable employees and 4 keeps the rest.
        Select Case cboPFStatus.SelectedIndex
            Case 0, -1
                StrSql = StrSql
            Case 1
                StrSql = StrSql & " And EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PFApplicable=1)"
            Case 2
                StrSql = StrSql & " And EmployeeID Not In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PFApplicable=1)"
            Case 3
                StrSql = StrSql & " And EmployeeID In (Select EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ESICApplicable=1)"
            Case 4
                StrSql = StrSql & " And EmployeeID Not In (Select EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ESICApplicable=1)"
        End Select
        ' Closes the EmployeeID In subquery opened in the base statement.
        StrSql = StrSql & ")"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@MonthName", cboMonth.Text)
        sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@Group", UCase(cboClass.Text))
        sqlCmdTPForms.ExecuteNonQuery()
        ' StrSql is reused below, starting from Nothing, to collect the extra column names.
        StrSql = Nothing
        strAddInValues = Nothing
        Me.Cursor = Cursors.WaitCursor
        blnFormLoading = True
        ' The last seven grid columns are excluded from the extra columns. For example, with 20
        ' columns the range ends at column 13.
        intAddInColumn = sprAttaindenceReg_Sheet1.ColumnCount - 7
        ' Column names are read from header row 1. The paid-leave column is skipped because its
        ' value is already stored as TotalLeaves.
        For j = intPaidLeavesbalanceColumn To intAddInColumn
            If StrSql = Nothing Then
                If j <> intPaidLeaveColumn Then
                    StrSql = StrSql & "[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text & "]"
                End If
            Else
                If j <> intPaidLeaveColumn Then
                    StrSql = StrSql & ",[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text & "]"
                End If
            End If
        Next
        Sql = "Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,EmpName,ClassName,AY,MonthName,WorhinkDays,Unpaidleaves,TotalLeaves,NoOfShift,OvertimrHrs,Commission," & StrSql & ")"
        ' Only rows up to NonEmptyRowCount are saved, one INSERT each.
        For j = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
            strAddInValues = Nothing
            ' Same range and same skip as the header loop, so the value list lines up with the
            ' column list one-to-one.
            For intColumn = intPaidLeavesbalanceColumn To intAddInColumn
                If strAddInValues = Nothing Then
                    If intColumn <> intPaidLeaveColumn Then
                        ' Val turns blank or non-numeric text into 0, and reads a leading number
                        ' such as "3.5 days" as 3.5.
                        strAddInValues = strAddInValues & Val(sprAttaindenceReg_Sheet1.Cells(j, intColumn).Text).ToString
                    End If
                Else
                    If intColumn <> intPaidLeaveColumn Then
                        strAddInValues = strAddInValues & "," & Val(sprAttaindenceReg_Sheet1.Cells(j, intColumn).Text).ToString
                    End If
                End If
            Next
            ' The fixed values come from grid columns 4, 6, the paid-leave column, 5, the overtime
            ' column and the commission column. They map in that order to WorhinkDays,
            ' Unpaidleaves, TotalLeaves, NoOfShift, OvertimrHrs and Commission.
            strInsertSql = Sql & "Values (" & intDeductorAssesseeNo.ToString & "," & intDeductorId.ToString & ",@EmployeeId,@EmpName,@ClassName,@AY,@MonthName," & Val(sprAttaindenceReg_Sheet1.Cells(j, 4).Text).ToString & "," & Val(sprAttaindenceReg_Sheet1.Cells(j, 6).Text).ToString & "," & Val(sprAttaindenceReg_Sheet1.Cells(j, intPaidLeaveColumn).Text).ToString & "," & Val(sprAttaindenceReg_Sheet1.Cells(j, 5).Text).ToString & ", " & Val(sprAttaindenceReg_Sheet1.Cells(j, intOvertimeHrsColumn).Text).ToString & "," & Val(sprAttaindenceReg_Sheet1.Cells(j, intSpecialCommission).Text).ToString & "," & strAddInValues & ")"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(strInsertSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", sprAttaindenceReg_Sheet1.Cells(j, 0).Text.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpName", sprAttaindenceReg_Sheet1.Cells(j, 1).Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ClassName", sprAttaindenceReg_Sheet1.Cells(j, 2).Text)
            ' AY takes the first four characters of the financial-year text.
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@MonthName", cboMonth.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            strAddInValues = Nothing
        Next
' Reached both after the last insert and after an error. It resets the loading flag, the shared
' command and the cursor.
Line2:
        blnFormLoading = False
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
Line1:
        LogError(Err.Description, "InsertSalaryDetails", True)
        Resume Line2
    End Sub
End Class
