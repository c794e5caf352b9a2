' Saves the weekly payment grid to the [Weekly Payment Details] table for the current deductor,
' financial year, month and week. It loads the stored rows for that key into a DataSet. It then
' walks the spread sheet rows whose column 4 is still unlocked, editing the matching data row or
' adding a new one, and locks the copied input cells. A SqlCommandBuilder built on the same
' adapter then generates the commands that write every change in one Update call. The form's
' selection controls, week-date strings and column-index fields must all be set before the save
' runs.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed columns 0 and 3–8 map to named table columns. The ranges 9 to intSpecialAllowance-1
    ''' and intGrossSalaryColumn+1 to intSpecialDeduction-1 map by the text of header row 1. Any
    ''' header text without a matching table column raises an exception and sends control to the
    ''' Catch block.
    ''' </summary>
    Private Sub SaveWeeklyPaymentDetails()
        Dim objNewAdapter As SqlDataAdapter
        Dim objDataSet As DataSet
        Dim objDataRow As DataRow
        Dim objCmdBuilder As SqlCommandBuilder
        Dim strSelectedField As String
        Dim intRow As Integer
        Dim intColumn As Integer
        ' Holds every grid row handled in this call, so the Catch block can unlock the same cells
        ' that the loop locked.
        Dim lstLockedRows As New System.Collections.Generic.List(Of Integer)
        Try
            Cursor = Cursors.WaitCursor
            objNewAdapter = New SqlDataAdapter
            objDataSet = New DataSet
            objCmdBuilder = New SqlCommandBuilder
            ' The SQL side uppercases SalMonth and the parameter is uppercased too, so the month
            ' match in the database ignores case.
            StrSql = "Select * From [Weekly Payment Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY"
            StrSql = StrSql & " And " & " Upper(SalMonth)=@SalMonth And WeekNo=@WeekNo"
            objNewAdapter = New SqlDataAdapter(StrSql, cnTpForms)
            objNewAdapter.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' FY is stored as the first four characters of strFinancialYear, both here and in
            ' every row written below.
            objNewAdapter.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFinancialYear, 4))
            objNewAdapter.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
            ' WeekNo is the combo's zero-based SelectedIndex, so the first week in the list is
            ' stored as 0.
            objNewAdapter.SelectCommand.Parameters.AddWithValue("@WeekNo", cboWeek.SelectedIndex)
            objNewAdapter.Fill(objDataSet, "PaymentDetails")
            StrSql = ""

            ' The last non-empty row is excluded. For example, 11 non-empty rows give the loop
            ' rows 0 to 9.
            For intRow = 0 To (sprAttaindenceReg_Sheet1.NonEmptyRowCount - 2) Step 1

                ' An unlocked column 4 marks a row not yet saved. Rows saved earlier were locked
                ' by a previous call, so they are skipped and never rewritten.
                If sprAttaindenceReg_Sheet1.Cells(intRow, 4).Locked = False Then
                    lstLockedRows.Add(intRow)
                    ' The filter uses DataTable.Select expression syntax. EmployeeID is unquoted,
                    ' so it is compared as a number, while FY and SalMonth are compared as quoted
                    ' strings.
                    strSelectedField = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text.ToString _
                    & " And " & " FY='" & Strings.Left(strFinancialYear, 4) & "' And SalMonth='" & cboMonth.Text & "' And WeekNo=" & cboWeek.SelectedIndex.ToString
                    ' A match means the employee already has a stored row for this week, so that
                    ' row is edited in place. Otherwise a new row is built in the Else branch.
                    ' Each Select call reruns the filter and edits its first result.
                    If objDataSet.Tables(0).Select(strSelectedField).Length > 0 Then
                        objDataSet.Tables(0).Select(strSelectedField)(0)("DeductorAssesseeNo") = intDeductorAssesseeNo
                        objDataSet.Tables(0).Select(strSelectedField)(0)("EmployeeID") = sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text
                        objDataSet.Tables(0).Select(strSelectedField)(0)("FY") = Strings.Left(strFinancialYear, 4)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("SalMonth") = cboMonth.Text
                        objDataSet.Tables(0).Select(strSelectedField)(0)("WeekNo") = cboWeek.SelectedIndex
                        ' DateValue parses the week-date strings with the current culture. Text it
                        ' cannot parse throws, which aborts the whole save before any database
                        ' write.
                        objDataSet.Tables(0).Select(strSelectedField)(0)("WeekStartFrom") = Format(DateValue(strWeekStartDate), "dd/MM/yyyy")
                        objDataSet.Tables(0).Select(strSelectedField)(0)("WeekEndAt") = Format(DateValue(strWeekEndDate), "dd/MM/yyyy")
                        ' Val reads the leading number of the cell value, so text like "3.5 days"
                        ' gives 3.5.
                        objDataSet.Tables(0).Select(strSelectedField)(0)("TotalWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 3).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("ActualWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value)
                        ' Columns 4, 7, special allowance, special deduction and advance are
                        ' locked once copied, so saved inputs cannot be edited again. The Catch
                        ' block reverses exactly these five.
                        sprAttaindenceReg_Sheet1.Cells(intRow, 4).Locked = True
                        objDataSet.Tables(0).Select(strSelectedField)(0)("NoofSHiftWorked") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("UnpaidLeaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 6).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("ExtraWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = True
                        ' The column-index fields such as intSpecialAllowance belong to the form
                        ' and must point at the current grid layout. A stale index copies the
                        ' wrong cell without any error.
                        objDataSet.Tables(0).Select(strSelectedField)(0)("SPLAllowance") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Locked = True
                        objDataSet.Tables(0).Select(strSelectedField)(0)("GrossSalary") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("SPLDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = True
                        objDataSet.Tables(0).Select(strSelectedField)(0)("PF") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("ESIC") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intESICColumn).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("PT") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPTColumn).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("SalaryAfterDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("Advance") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Locked = True
                        objDataSet.Tables(0).Select(strSelectedField)(0)("Overtime") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeColumn).Value)
                        objDataSet.Tables(0).Select(strSelectedField)(0)("OvertimeHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 8).Value)
                        ' Salary payable is taken from the fourth column from the right, so extra
                        ' columns after it shift this source.
                        objDataSet.Tables(0).Select(strSelectedField)(0)("SalaryPayable") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Value)
                        ' Reads the first dynamic range. For example, with intSpecialAllowance =
                        ' 12, columns 9, 10 and 11 are copied into the table columns named by
                        ' their header text.
                        For intColumn = 9 To intSpecialAllowance - 1 Step 1
                            objDataSet.Tables(0).Select(strSelectedField)(0)(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColumn).Value)
                        Next
                        ' Reads the second dynamic range, between the gross salary and special
                        ' deduction columns. If those two are adjacent, this loop does nothing.
                        For intColumn = intGrossSalaryColumn + 1 To intSpecialDeduction - 1 Step 1
                            objDataSet.Tables(0).Select(strSelectedField)(0)(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColumn).Value)
                        Next
                    Else
                        ' NewRow takes the table schema from the SELECT * fill, so every column
                        ' named below must exist in that table.
                        objDataRow = objDataSet.Tables(0).NewRow()
                        objDataRow("DeductorAssesseeNo") = intDeductorAssesseeNo
                        objDataRow("EmployeeID") = sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text
                        objDataRow("FY") = Strings.Left(strFinancialYear, 4)
                        objDataRow("SalMonth") = cboMonth.Text
                        objDataRow("WeekNo") = cboWeek.SelectedIndex
                        objDataRow("WeekStartFrom") = Format(DateValue(strWeekStartDate), "dd/MM/yyyy")
                        objDataRow("WeekEndAt") = Format(DateValue(strWeekEndDate), "dd/MM/yyyy")
                        objDataRow("TotalWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 3).Value)
                        objDataRow("ActualWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 4).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 4).Locked = True
                        objDataRow("NoofSHiftWorked") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 5).Value)
                        objDataRow("UnpaidLeaves") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 6).Value)
                        objDataRow("ExtraWorkingDays") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 7).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = True
                        objDataRow("SPLAllowance") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Locked = True
                        objDataRow("GrossSalary") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intGrossSalaryColumn).Value)
                        objDataRow("SPLDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = True
                        objDataRow("PF") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPFColumn).Value)
                        objDataRow("ESIC") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intESICColumn).Value)
                        objDataRow("PT") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intPTColumn).Value)
                        objDataRow("SalaryAfterDeduction") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intSalaryAfterDeduction).Value)
                        objDataRow("Advance") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Value)
                        sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Locked = True
                        objDataRow("Overtime") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intOvertimeColumn).Value)
                        objDataRow("OvertimeHr") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, 8).Value)
                        objDataRow("SalaryPayable") = Val(sprAttaindenceReg_Sheet1.Cells(intRow, sprAttaindenceReg_Sheet1.ColumnCount - 4).Value)
                        For intColumn = 9 To intSpecialAllowance - 1 Step 1
                            objDataRow(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColumn).Value)
                        Next
                        For intColumn = intGrossSalaryColumn + 1 To intSpecialDeduction - 1 Step 1
                            objDataRow(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text) = Val(sprAttaindenceReg_Sheet1.Cells(intRow, intColumn).Value)
                        Next
                        ' The added row has RowState Added, so the adapter's Update issues an
                        ' INSERT for it. Edited rows from the other branch are sent as UPDATEs.
                        objDataSet.Tables(0).Rows.Add(objDataRow)
                    End If
                End If
            Next
            ' The command builder must be attached to the adapter before Update so it can generate
            ' INSERT and UPDATE commands from the SELECT. Updating existing rows this way needs a
            ' key on the table's result set.
            objCmdBuilder = New SqlCommandBuilder(objNewAdapter)
            ' Only rows added or changed in this call are sent. Rows loaded but not touched stay
            ' unchanged and cause no statement.
            objNewAdapter.Update(objDataSet, "PaymentDetails")
            objDataSet.AcceptChanges()
            ' The form's unsaved-changes flag is cleared only when Update returns without an
            ' exception.
            blnWeeklyPaymentDetailsChanged = False
        Catch Exp As Exception
            ' The error is logged and not rethrown, so callers cannot tell a failed save from a
            ' successful one. Cells locked during this call are unlocked again.
            For Each intRow In lstLockedRows
                ' Rows are unlocked even when the exception occurred before that row was reached,
                ' because the list only holds rows the loop has already entered.
                sprAttaindenceReg_Sheet1.Cells(intRow, 4).Locked = False
                sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = False
                sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Locked = False
                sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = False
                sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Locked = False
            Next
            Errors.LogError(Exp.Message, "SaveWeeklyPaymentDetails", True)
        Finally
            ' Runs after both success and failure. It clears the form-level SQL string and
            ' command, closes the shared reader if another routine left one open, and restores the
            ' cursor set at the start.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
