' Loads the current deductor's employee records into the employee grid, narrowed by join date,
' leaving status and up to four optional combo-box filters. The method builds one SQL SELECT,
' fills the class-level dataset through a class-level adapter, then copies each record into fixed
' grid columns. Coded payment-type and marital-status values are turned into text, and each row
' runs a second query to fetch a PF applicable date. The adapter's Fill opens a closed connection
' by itself, but ExecuteScalar needs cnTpForms already open. Any runtime error is logged and ends
' the load.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid's contents from the database each time it runs. The filter combos,
    ''' intDeductorId and intDeductorAssesseeNo must already be set, because the query reads them at
    ''' call time.
    ''' </summary>
    Private Sub LoadEmployeeDetails()
        ' A failure at any step jumps to L1, which logs it and exits. Rows already written to the
        ' grid before the failure stay visible.
        On Error GoTo L1
        ' Hold the PaymentType and MaritalStatus codes for the row being copied. A null code
        ' becomes -1, which matches no branch, so that cell is left as cleared.
        Dim intRetVal, intRetVal1 As Integer
        Dim strQuery As String = String.Empty
        Dim cSql As String = String.Empty

        ' Resets the grid to 50 blank rows before loading. The loop below only adds rows, so the
        ' grid ends with the record count or 50 rows, whichever is larger.
        sprEmployeeInfo_Sheet1.RowCount = 50
        sprEmployeeInfo_Sheet1.ClearRange(0, 0, sprEmployeeInfo_Sheet1.RowCount, sprEmployeeInfo_Sheet1.ColumnCount, True)

        ' JoinDate is compared as text converted with style 103 (dd/mm/yyyy). Today's date is
        ' formatted the same way, so any employee whose join date is later than today is left out.
        strQuery = "select * from [EmployeeInfo] where DeductorId=" & intDeductorId.ToString & " And Convert(Datetime,JoinDate,103) <= Convert(Datetime,'" & System.DateTime.Now.ToString("dd/MM/yyyy") & "',103)"
        ' The "ALL" choice keeps only employees with no leaving date. A missing date may be stored
        ' as NULL, an empty string or the blank mask '  /  /    '. Any other filter text adds no
        ' leaving-date condition.
        If cboFilterby.Text = "ALL" Then
            strQuery = strQuery & " And (LeavingDate Is Null Or LeavingDate = '' Or LeavingDate='  /  /    ')"
        ElseIf cboFilterby.Text = "Left Employees" Then
            ' "Left Employees" needs a real leaving date, so all three empty forms above are
            ' excluded.
            strQuery = strQuery & " And LeavingDate is Not Null And LeavingDate <> '' And LeavingDate <> '  /  /    '"
        End If
        ' Index 0 of each combo means no filter. The same SelectedIndex > 0 tests add the matching
        ' parameters after the adapter is created, which keeps each placeholder paired with its
        ' value. The Class combo filters the [Group] column.
        If cboBranch.SelectedIndex > 0 Then strQuery = strQuery & vbCrLf & " AND [Branch] = @Branch"

        If cboClass.SelectedIndex > 0 Then strQuery = strQuery & vbCrLf & " AND [Group] = @Group"
        If cboDepartment.SelectedIndex > 0 Then strQuery = strQuery & vbCrLf & " AND [Department] = @Department"
        If cboWorkingAT.SelectedIndex > 0 Then strQuery = strQuery & vbCrLf & " AND [WorkingAt] = @WorkingAt"

        ' Left employees are listed by leaving date first, then by ID.
        If cboFilterby.Text = "Left Employees" Then
            strQuery = strQuery & vbCrLf & "order by Convert(DateTime,LeavingDate,103),LEN(EmpID),EmpID"
        Else
            ' Sorting by LEN(EmpID) before EmpID puts numeric-looking text IDs in number order.
            ' For example, "2" (length 1) comes before "10" (length 2), whereas a plain text sort
            ' would put "10" first.
            strQuery = strQuery & vbCrLf & "order by LEN(EmpID),EmpID"
        End If

        ' Column 43 holds UAN text and is set to wrap across lines. The same cell type object is
        ' applied again to each loaded cell in the loop.
        Dim txtCell As New TextCellType
        txtCell.WordWrap = True
        txtCell.Multiline = True
        sprEmployeeInfo_Sheet1.Columns.Get(43).CellType = txtCell

        ' The adapter is kept in a class field, so its SelectCommand, with the parameters added
        ' next, stays available after this method returns.
        daEmployeeDet = New SqlDataAdapter(strQuery, cnTpForms)
        If cboBranch.SelectedIndex > 0 Then daEmployeeDet.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
        If cboClass.SelectedIndex > 0 Then daEmployeeDet.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
        If cboDepartment.SelectedIndex > 0 Then daEmployeeDet.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
        If cboWorkingAT.SelectedIndex > 0 Then daEmployeeDet.SelectCommand.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
        ' Emptying the dataset first stops rows from an earlier load from piling up when Fill adds
        ' rows to the "EmployeeInfo" table again.
        dsEmployeeDet.Clear()
        daEmployeeDet.Fill(dsEmployeeDet, "EmployeeInfo")
        dtEmployeeDett = dsEmployeeDet.Tables(0)

        ' Adds one grid row whenever the record index passes the last existing row, so any number
        ' of records fits.
        For intRowCount As Integer = 0 To dsEmployeeDet.Tables("EmployeeInfo").Rows.Count - 1
            If intRowCount > sprEmployeeInfo_Sheet1.RowCount - 1 Then sprEmployeeInfo_Sheet1.RowCount = sprEmployeeInfo_Sheet1.RowCount + 1
            ' Each DBNull field becomes an empty string. Other values are written through the Text
            ' property, which converts them implicitly.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmpID")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmpID"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DeductorId")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DeductorId"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmployeeId")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmployeeId"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 3).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AssesseeNo")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AssesseeNo"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 4).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Branch")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Branch"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 5).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Department")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Department"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 6).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Designation")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Designation"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 7).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Class")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Class"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 8).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("WorkingAT")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("WorkingAT"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 9).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("FirstName")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("FirstName"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 10).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("MiddleName")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("MiddleName"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 11).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("LastName")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("LastName"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 12).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("FatherName")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("FatherName"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 13).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DOB")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DOB"))
            ' Only the Sex value is trimmed, so any padding stored with it does not reach the
            ' cell.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 14).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Sex")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Sex")).ToString.Trim
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 15).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("JoinDate")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("JoinDate"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 16).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("RetirementAge")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("RetirementAge"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 17).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("LeavingDate")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("LeavingDate"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 18).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmployementType")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmployementType"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 19).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Group")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Group"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 20).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmpResStatus")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EmpResStatus"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 21).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address1")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address1"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 22).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address2")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address2"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 23).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address3")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Address3"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 24).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("City")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("City"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 25).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("District")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("District"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 26).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("State")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("State"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 27).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PINCode")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PINCode"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 28).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EMail")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EMail"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 29).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PhoneNo")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PhoneNo"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 30).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("CellNo")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("CellNo"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 31).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PAN")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PAN"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 32).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Password")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Password"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 33).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AttendancePassword")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AttendancePassword"))
            ' A PaymentType of 0 shows "Monthly" and 1 shows "Weekly". Any other value, or a null
            ' (-1), leaves column 37 empty.
            intRetVal = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentType")) = True, -1, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentType"))
            If intRetVal = 0 Then
                sprEmployeeInfo_Sheet1.Cells(intRowCount, 37).Text = "Monthly"
            ElseIf intRetVal = 1 Then
                sprEmployeeInfo_Sheet1.Cells(intRowCount, 37).Text = "Weekly"
            End If
            ' A MaritalStatus of 0 shows "Married" and 1 shows "Unmarried". Other values, or a
            ' null, leave column 38 empty.
            intRetVal1 = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("MaritalStatus")) = True, -1, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("MaritalStatus"))
            If intRetVal1 = 0 Then
                sprEmployeeInfo_Sheet1.Cells(intRowCount, 38).Text = "Married"
            ElseIf intRetVal1 = 1 Then
                sprEmployeeInfo_Sheet1.Cells(intRowCount, 38).Text = "Unmarried"
            End If
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 39).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("NoOfChild")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("NoOfChild"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 40).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("NameOnCheck")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("NameOnCheck"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 41).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Category")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Category"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 42).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Remark")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("Remark"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 43).CellType = txtCell
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 43).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("UAN")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("UAN"))
            ' PaymentMode defaults to 0, not an empty string, when the field is null.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 47).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentMode")) = True, 0, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentMode"))
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 48).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentDate")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PaymentDate"))
            ' PreventFromEmail is read as a Boolean, with null treated as False, and stored in the
            ' grid as 1 or 0.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 49).Text = IIf(CBool(IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PreventFromEmail")) = True, False, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PreventFromEmail"))) = True, 1, 0)
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 50).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PreventEMmailFor")) = True, "", dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("PreventEMmailFor"))
            ' AttendanceBonus and DoNotComputeMLWF default to 0 when null.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 54).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AttendanceBonus")) = True, 0, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("AttendanceBonus")).ToString
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 55).Text = IIf(IsDBNull(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DoNotComputeMLWF")) = True, 0, dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("DoNotComputeMLWF")).ToString
            ' Looks up the PF applicable date for this employee, keyed by the deductor assessee
            ' number and the EmployeeId already written to column 2 above. This means column 2
            ' must be filled before this query runs.
            StrSql = "Select Distinct PFApplicableDate From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeInfo_Sheet1.Cells(intRowCount, 2).Text)
            ' A CommandTimeout of 0 lets the lookup run with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' ExecuteScalar returns only the first row's value. If the employee has several
            ' distinct dates, only one reaches column 36. A DBNull result is shown as empty.
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 36).Text = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, "", sqlCmdTPForms.ExecuteScalar)
            ' The flag shows "Yes" when its text is "1" (numeric storage) or "True" (a Boolean's
            ' ToString). Any other value, including a null that converts to "", shows "No".
            sprEmployeeInfo_Sheet1.Cells(intRowCount, 56).Text = IIf(dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EligibleForABRY").ToString = "1" Or dsEmployeeDet.Tables("EmployeeInfo").Rows(intRowCount).Item("EligibleForABRY").ToString = "True", "Yes", "No").ToString
        Next
' Normal exit point. The error handler also returns here.
L0:
        Exit Sub
L1:
        ' Logs the error description together with the form and method name. The True flag is
        ' passed through to the logger.
        Errors.LogError(Err.Description, "frmEmployeeInfoUpdate - LoadEmployeeDetails", True)
        ' Resume clears the pending error before jumping to the exit, so the method returns
        ' without raising the error to its caller.
        Resume L0
    End Sub

End Class
