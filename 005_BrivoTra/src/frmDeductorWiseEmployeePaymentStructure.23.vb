' Handles the loan-installment panel and the bulk deletion of one month's payroll data on the
' payment structure form. AdjustLoan_Click and ShowLoanAdjustment_Click both open
' grpLoanAdjustment for the employee on the active row of the payment summary sheet.
' DeleteLoanInstallment_Click and the Delete key on sprLoanAdjustment remove rows from [Loan
' Adjustment Details]. btnDelete_Click builds one employee filter from the filter combos, clears
' five monthly tables and then reloads the grid through cboMonth_SelectedIndexChanged. All queries
' share the form-level StrSql, sqlCmdTPForms, sqlReaderTPForms and cnTpForms, so each handler
' resets or closes them in its L0 cleanup.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Text.RegularExpressions   ' for Regular Expressions
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the employee combo and the installment column's dropdown, then shows the loan
    ''' adjustment panel with the active summary employee preselected.
    ''' </summary>
    Private Sub AdjustLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdjustLoan.Click
        ' Any runtime error jumps to L1, which logs it and resumes at L0, so the shared command
        ' and reader are still cleared after a failure.
        On Error GoTo L1
        ' Read-only users may not adjust loans unless they also have admin level.
        If (TPFormMain.blnReadOnly And Not TPFormMain.blnAdminLevel) Then Exit Sub

        ' The summary sheet must have focus, because its active row decides which employee is
        ' preselected.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To adjust the Loan Installment select  Payment Details sheet below.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The last non-empty row of the summary sheet is never treated as an employee, so a count
        ' of 1 means there is nobody to adjust.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 1 Then
            MsgBox("No Employees to adjust the Loan Installment(s).", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim intRowCtr As Integer
        Dim lstEmp As New ListBox
        ' A fresh non-editable combo cell type is built on each click, so column 4 of
        ' sprAdjustment only accepts the current items of cboAdjustInstallment.
        Dim ctypeListcombo As New ComboBoxCellType
        ctypeListcombo.Editable = False

        cboEmployeeName.Items.Clear()

        For intRowCtr = 0 To cboAdjustInstallment.Items.Count - 1
            lstEmp.Items.Add(cboAdjustInstallment.Items(intRowCtr))
        Next
        ctypeListcombo.ListControl = lstEmp
        sprAdjustment_Sheet1.Columns.Item(4).CellType = ctypeListcombo

        ' Runs to NonEmptyRowCount - 2, which skips the final non-empty row; with 6 non-empty
        ' rows, names come from rows 0 to 4, so combo index i matches summary row i.
        For intRowCtr = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
            cboEmployeeName.Items.Add(sprpaymentSummary_Sheet1.Cells(intRowCtr, 1).Text)
        Next

        ' With 6 non-empty rows, an active row of -1, 5 or 7 selects the first employee, while an
        ' active row of 3 selects index 3, which is that same employee.
        intRowCtr = sprpaymentSummary_Sheet1.ActiveRowIndex
        If intRowCtr = -1 Or intRowCtr = sprpaymentSummary_Sheet1.NonEmptyRowCount - 1 Or intRowCtr >= sprpaymentSummary_Sheet1.NonEmptyRowCount Then
            cboEmployeeName.SelectedIndex = 0
        Else
            cboEmployeeName.SelectedIndex = intRowCtr
        End If

        ' Clears any installment typed on an earlier opening of the panel.
        txtInstallment.Text = Nothing
        txtInstallment.BackColor = cboEmployeeName.BackColor
        grpLoanAdjustment.Visible = True
        grpLoanAdjustment.BringToFront()
' Cleanup shared by the normal and error paths: it closes the shared reader when an earlier query
' left it open.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        If (sqlReaderTPForms.IsClosed = False) Then
            sqlReaderTPForms.Close()
        End If

        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - mnuAdjustLoan_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Read-only access is not checked here because this handler only reads adjustment history.
    ''' </summary>
    Private Sub ShowLoanAdjustment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowLoanAdjustment.Click
        On Error GoTo L1
        CheckDatabaseConnection()

        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To show the Loan installment select  Payment Details sheet below.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 1 Then Exit Sub
        Dim strFY As String
        Dim intRowCtr As Integer

        ' The active summary row supplies the employee, whose ID is taken from column 0.
        intRowCtr = sprpaymentSummary_Sheet1.ActiveRowIndex
        ' Setting RowCount to 0 drops the previous employee's rows, then 20 blank rows are
        ' provided.
        sprLoanAdjustment_Sheet1.RowCount = 0
        sprLoanAdjustment_Sheet1.RowCount = 20

        ' Ordering by FY, then by MonthAdjusted, keeps each year's rows together; the FY header
        ' logic below relies on this.
        StrSql = "Select * From [Loan Adjustment Details]" &
                    " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                    " And EmployeeID=@EmployeeID" &
                    "   Order By FY ,MonthAdjusted"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRowCtr, 0).Text.ToString)
        ' A timeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        If sqlReaderTPForms.HasRows = True Then
            strFY = ""
            intRowCtr = 0
            Do While sqlReaderTPForms.Read
                ' When the write position reaches the last row, one row is added, so a blank row
                ' always remains; with 20 rows, writing row 19 first grows the sheet to 21.
                If intRowCtr >= sprLoanAdjustment_Sheet1.RowCount - 1 Then
                    sprLoanAdjustment_Sheet1.RowCount = sprLoanAdjustment_Sheet1.RowCount + 1
                End If

                ' Column 1 shows the year only on the first row of each FY group, which acts as a
                ' group header; a stored FY of N is shown as "N-N+1".
                If strFY <> sqlReaderTPForms("FY") Then
                    sprLoanAdjustment_Sheet1.Cells(intRowCtr, 1).Text = sqlReaderTPForms("FY") + "-" + (Convert.ToInt64(sqlReaderTPForms("FY")) + 1).ToString
                End If

                strFY = sqlReaderTPForms("FY")
                ' Column 0 repeats the year on every row because the Delete key handler reads the
                ' FY back from its first four characters.
                sprLoanAdjustment_Sheet1.Cells(intRowCtr, 0).Text = sqlReaderTPForms("FY") + "-" + (Convert.ToInt64(sqlReaderTPForms("FY")) + 1).ToString
                ' Null columns become an empty string, or 0 for the amount, so that no DBNull
                ' reaches the cell text.
                sprLoanAdjustment_Sheet1.Cells(intRowCtr, 2).Text = IIf(IsDBNull(sqlReaderTPForms("MonthAdjusted")) = True, "", sqlReaderTPForms("MonthAdjusted"))
                sprLoanAdjustment_Sheet1.Cells(intRowCtr, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountAdjusted")) = True, 0, sqlReaderTPForms("AmountAdjusted"))
                sprLoanAdjustment_Sheet1.Cells(intRowCtr, 4).Text = IIf(IsDBNull(sqlReaderTPForms("MonthInWhichLoanToAdjust")) = True, "", sqlReaderTPForms("MonthInWhichLoanToAdjust"))
                intRowCtr = intRowCtr + 1
            Loop
        End If

        ' The reader is closed before the panel is shown; the fixed size and location place the
        ' grid over the panel area.
        sqlReaderTPForms.Close()
        sprLoanAdjustment.Visible = True
        sprLoanAdjustment.Size = New System.Drawing.Size(520, 343)
        sprLoanAdjustment.Location = New System.Drawing.Point(20, 33)
        sprLoanAdjustment.BringToFront()
        grpLoanAdjustment.Visible = True
        grpLoanAdjustment.BringToFront()
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        If (sqlReaderTPForms.IsClosed = False) Then
            sqlReaderTPForms.Close()
        End If

        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorwiseEmployeePaymentStructure - ShowLoanAdjustment_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Deletes the employee's rows whose MonthInWhichLoanToAdjust equals the form-level
    ''' strAdjustMonth, with the employee taken from the active summary row.
    ''' </summary>
    Private Sub DeleteLoanInstallment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteLoanInstallment.Click
        On Error GoTo L1
        If (TPFormMain.blnReadOnly And Not TPFormMain.blnAdminLevel) Then Exit Sub
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To delete the Loan Installment adjusted in current month , select  Payment Details sheet below.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 1 Then Exit Sub
        Dim ActRowCount As Integer
        ActRowCount = sprpaymentSummary_Sheet1.ActiveRowIndex
        ' The confirmation names the employee from column 1, while the delete itself matches on
        ' the ID in column 0.
        If MsgBox("Do you want to delete the Installment that has adjusted in this month for " + sprpaymentSummary_Sheet1.Cells(ActRowCount, 1).Text + "?", vbQuestion + vbYesNo) = vbNo Then Exit Sub
        StrSql = "Delete From [Loan Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                 " And EmployeeID=@EmployeeID" & _
                 " And MonthInWhichLoanToAdjust=@AdjustMonth"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(ActRowCount, 0).Text.ToString)
        ' A Nothing month is replaced by an empty string before it is bound to the parameter.
        sqlCmdTPForms.Parameters.AddWithValue("@AdjustMonth", If(strAdjustMonth, ""))
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()
        ' The success message appears even when no row matched, because the affected-row count is
        ' not checked.
        MsgBox("Installments that had adjusted in this month for " + sprpaymentSummary_Sheet1.Cells(ActRowCount, 1).Text + " are deleted successfully.", MsgBoxStyle.Information)
L0:
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - DeleteLoanInstallment", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' With Resume Next, a failing statement does not stop the handler; Err is checked only after
    ''' the delete.
    ''' </summary>
    Private Sub sprLoanAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprLoanAdjustment.KeyDown
        On Error Resume Next

        ' Ctrl+F starts a search, and N, with or without any modifier, searches again.
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprLoanAdjustment, Keys.F)
            End If
        End If

        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprLoanAdjustment, Keys.N)
        End If

        Dim intRowCount1, intRowCount2 As Integer
        intRowCount1 = sprLoanAdjustment_Sheet1.ActiveRowIndex
        intRowCount2 = sprpaymentSummary_Sheet1.ActiveRowIndex

        ' Deletion applies only when the active row is one of the filled rows, so blank rows left
        ' by ShowLoanAdjustment are ignored.
        If e.KeyCode = Keys.Delete And intRowCount1 < sprLoanAdjustment_Sheet1.NonEmptyRowCount Then
            If MsgBox("This will delete the adjustment for selected month." + vbCrLf + "Do you want to continue?", vbYesNo + vbInformation) = vbNo Then Exit Sub

            ' A row is identified by its employee, month adjusted and financial year.
            StrSql = "Delete From [Loan Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                     " And EmployeeID=@EmployeeID" & _
                     " And MonthAdjusted=@MonthAdjusted" & _
                     " And FY=@FY"

            ' Clearing Err here means that errors from the search calls above cannot trigger the
            ' failure check.
            Err.Clear()
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRowCount2, 0).Text.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@MonthAdjusted", If(sprLoanAdjustment_Sheet1.Cells(intRowCount1, 2).Text, ""))
            ' The first four characters of column 0 give the FY; for "N-N+1" they give N.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(sprLoanAdjustment_Sheet1.Cells(intRowCount1, 0).Text, 4))
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' On failure, the error is logged and the grid row is kept, so the grid still matches
            ' the table.
            If Err.Number <> 0 Then
                Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - sprLoanAdjustment_KeyDown", True)
                Exit Sub
            End If

            ' The grid row is removed only after the delete succeeded, which avoids reloading the
            ' grid.
            sprLoanAdjustment_Sheet1.RemoveRows(intRowCount1, 1)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the attendance and payment records of every employee who matches the filters, for
    ''' the selected month and financial year.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        On Error GoTo L1
        ' When delete security is on, the dialog decides through ExitWithoutDeletion whether to go
        ' on.
        If DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion = True Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If

        CheckDatabaseConnection()

        ' Both a month and a financial year must be chosen, otherwise the deletes would have no
        ' period to match.
        If (TPFormMain.blnReadOnly And Not TPFormMain.blnAdminLevel) Or cboMonth.SelectedIndex = -1 Or cboFinancialYear.SelectedIndex = -1 Then
            Exit Sub
        End If

        If MsgBox("This will delete the Attendance & Payment details of all Employees for " & cboMonth.Text & " Of F.Y." & cboFinancialYear.Text & vbNewLine & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' strCondition opens an IN subquery over the deductor's EmployeeInfo rows; each active
        ' filter adds a clause inside it, and the closing parenthesis is appended after the last
        ' filter.
        Dim strCondition As String
        strCondition = " And EmployeeID In (Select EmployeeId From [EmployeeInfo]" &
                       " Where DeductorId=" & intDeductorId.ToString & " "
        Dim intSelectedCtrl As Integer
        intSelectedCtrl = cboBranch.SelectedIndex

        ' For each filter combo, index -1 or 0 means no filter; any other index compares the
        ' upper-cased column with the combo text.
        Select Case intSelectedCtrl
            Case -1, 0
                strCondition = strCondition
            Case Else
                strCondition = strCondition & " And Upper(Branch)=@Branch"
        End Select

        intSelectedCtrl = cboWorkingAT.SelectedIndex

        Select Case intSelectedCtrl
            Case -1, 0
                strCondition = strCondition
            Case Else
                strCondition = strCondition & " And Upper(WorkingAT)=@WorkingAT"
        End Select

        intSelectedCtrl = cboDepartment.SelectedIndex

        Select Case intSelectedCtrl
            Case -1, 0
                strCondition = strCondition
            Case Else
                strCondition = strCondition & " And Upper(Department)=@Department"
        End Select

        intSelectedCtrl = cboClass.SelectedIndex

        Select Case intSelectedCtrl
            Case -1, 0
                strCondition = strCondition
            Case Else
                strCondition = strCondition & " And Upper([Group])=@Group"
        End Select

        ' Show_R keeps ERUA values of 1 and null, and Show_U keeps only 0; any other mode adds no
        ' clause.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                strCondition = strCondition & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                strCondition = strCondition & " And ERUA=0"
        End Select

        ' Index 1/2 means in/not in the PF table, 3/4 in/not in the ESIC table, 5-7 a fixed
        ' employment type, and 8-9 the sex; indexes above 14 use the combo text as the employment
        ' type, and 10-14 add nothing.
        intSelectedCtrl = cboPFStatus.SelectedIndex
        Select Case intSelectedCtrl
            Case -1, 0
                strCondition = strCondition

            Case 1
                strCondition = strCondition & " And EmployeeId In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
            Case 2
                strCondition = strCondition & " And EmployeeId  Not In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"

            Case 3
                strCondition = strCondition & " And EmployeeId In (Select Distinct EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )"
            Case 4
                strCondition = strCondition & " And EmployeeId Not In (Select Distinct  EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )"

            Case 5
                strCondition = strCondition & " And Upper(EmployementType)='ON PAYROLL'"
            Case 6
                strCondition = strCondition & " And Upper(EmployementType)='ON DAILYWAGES'"
            Case 7
                strCondition = strCondition & " And Upper(EmployementType)='ON CONTRACT'"

            Case 8
                strCondition = strCondition & " And Upper(Sex)='FEMALE'"
            Case 9
                strCondition = strCondition & " And Upper(Sex)='MALE'"
            Case Is > 14
                strCondition = strCondition & " And Upper(EmployementType)=@EmployementType"

        End Select
        strCondition = strCondition & ")"

        ' Five DELETE statements are batched in one command text and share one strCondition and
        ' parameter set; only the attendance table stores the year in AY and also filters on
        ' DeductorId.
        StrSql = "Delete From [Employee Attaindence Register]" &
                " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                " And DeductorId=" & intDeductorId.ToString &
                " And  AY=@FY And MonthName=@MonthName" & strCondition

        StrSql = StrSql & vbNewLine & "Delete From [Monthly Salary Details] Where " & _
             "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
             " And  FY=@FY And SalMonth=@MonthName" & strCondition

        StrSql = StrSql & vbNewLine & "Delete From [Employee TDS Details] Where " & _
           "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
           " And FY=@FY And MonthName=@MonthName" & strCondition

        StrSql = StrSql & vbNewLine & "Delete From [Monthly Variable Deduction] Where " & _
           "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
           " And FY=@FY And SalMonth=@MonthName" & strCondition

        StrSql = StrSql & vbNewLine & "Delete From [Monthly Variable Allowance] Where " & _
               "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
               " And FY=@FY And SalMonth=@MonthName" & strCondition

        CheckDatabaseConnection()

        ' Every parameter is added whether or not its clause was appended, so one command covers
        ' any combination of filters.
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@WorkingAT", UCase(cboWorkingAT.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@Group", UCase(cboClass.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@EmployementType", UCase(cboPFStatus.Text))
        ' The financial year is passed as the first four characters of the combo text.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@MonthName", cboMonth.Text)
        sqlCmdTPForms.ExecuteNonQuery()

        ' Rerunning the month handler refreshes the sheets so that they no longer show the deleted
        ' month.
        cboMonth_SelectedIndexChanged(sender, e)
L0:
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - btnDelete_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Asks whether to save pending salary sheet edits when focus leaves the sheet, then applies a
    ''' pending row modification.
    ''' </summary>
    Private Sub sprpaymentSummary_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprpaymentSummary.Leave
        On Error GoTo L1
        If blnSalarySheetChanged = True Then
            ' Answering No also skips the modification step below, and neither flag is reset.
            If MsgBox("Do you want to save the changes in Salary Sheet.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            UpdateSalarySheet()
        End If

        If blnModifySalarySheet = False Then Exit Sub
        ' The modify and lock steps work on the row recorded in intModifyRow, and clearing the
        ' flag afterwards stops them from running again on the next Leave.
        ModifyDetails(intModifyRow)
        LockUnlockTOModifySalaryDetails(intModifyRow)
        blnModifySalarySheet = False
L0:
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - sprpaymentSummary_Leave", True)
        Resume L0
    End Sub
End Class
