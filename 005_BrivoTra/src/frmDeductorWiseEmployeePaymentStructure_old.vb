' Menu and button handlers for a payroll form with two FarPoint Spread sheets: an attendance
' register and a payment details sheet whose last non-empty row is a totals row. Preparing the
' salary sheet saves attendance, reloads the month, saves the unsaved payment rows and locks the
' matching attendance rows. Deleting payment rows removes their saved salary and TDS rows and
' unlocks the attendance row at the same index, so both sheets must list employees in the same row
' order. Cheque printing, payslip export and e-transfer read the payment sheet and hand off to
' report or transfer forms through shared arrays, tables, query strings and variables. The
' handlers that touch the database share module-level SQL text, command and reader variables and
' reset them in their exit blocks.
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    'Used to calculate total of all months for printing in payslip.


    Private Sub mnuPrintCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintCheck.Click
        ' Any runtime error jumps to L1, which logs it and resumes at Err_Handler. The normal path
        ' also falls through into Err_Handler, so that block is the one exit that clears the
        ' shared SQL variables and closes the reader.
        On Error GoTo L1
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Payroll Systems Inc." & vbCrLf & "Ph: (555) 0100000(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' Read-only users without admin rights leave without any message; the same guard opens the
        ' other handlers that change data.
        If blnReadOnly And blnAdminLevel = False Then
            Exit Sub
        End If
        ' Cheques are built only from the payment details sheet, so the command does nothing while
        ' the attendance register has focus.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            Exit Sub
        End If
        Dim intLoopCheck As Integer
        Dim strCheckDate As String
        Dim frmBulkChequePrintObj As New frmRepPreview
        CheckDatabaseConnection()
        intCheckCount = 0
        If MsgBox("It will print the cheque for all the employees whose Payment Mode is 'By Cheque'.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The cutoff date must parse as a date. Cancelling the box returns an empty string, which
        ' fails IsDate and ends the run.
        strCheckDate = InputBox("Enter the Date for which you want to prepare the Cheque(s)." & vbCrLf & "Date should be from Salary Sheet.", "TaxPro Enterprize", "")
        If IsDate(strCheckDate) = False Then
            Exit Sub
        End If
        Dim strChqDate As String
        ' The cheque date is free text that defaults to today's date. It is stored as typed;
        ' only an empty entry stops the run.
        strChqDate = InputBox("Enter the Date to be printed on Cheque.", "TaxPro EnterPrize", Format(Today, "dd/MM/yyyy"))
        If strChqDate = "" Then
            Exit Sub
        End If

        intCheckCount = 0
        ' The array gets one slot more than the non-empty rows, so it can hold every data row. For
        ' example, 5 non-empty rows (4 employees plus totals) give slots 0 to 5 while rows 0 to 3
        ' are scanned.
        ReDim EmpCheQueInfo(sprpaymentSummary_Sheet1.NonEmptyRowCount)

        ' The loop stops at NonEmptyRowCount - 2 to skip the totals row. A row qualifies only if
        ' it is paid by cheque, its payment date is on or before the cutoff and its payment-made
        ' box is still False. A date cell that does not parse raises an error and ends the run
        ' through L1.
        For intLoopCheck = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
            If sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentModeColumn).Text = "By Cheque" And CDate(DateValue(sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentDateColumn).Text)) <= CDate(DateValue(strCheckDate)) And sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentMadeColumn).Value = False Then

                EmpCheQueInfo(intCheckCount).strDate = strCheckDate
                EmpCheQueInfo(intCheckCount).intEmpID = sprpaymentSummary_Sheet1.Cells(intLoopCheck, 0).Text
                ' Val turns non-numeric text into 0, and the amount in words is worked out once
                ' here for the report table.
                EmpCheQueInfo(intCheckCount).dblAmount = Val(sprpaymentSummary_Sheet1.Cells(intLoopCheck, intSalaryPayable).Text)
                EmpCheQueInfo(intCheckCount).strAmount = AmtToWords(EmpCheQueInfo(intCheckCount).dblAmount)

                ' The name on the cheque comes from the employee record when one is set (not Null
                ' and not a single space); if several rows match, the last one read wins.
                ' Otherwise the grid name in column 1 is used.
                StrSql = "Select NameOnCheck From EmployeeInfo Where DeductorId=@DeductorId And EmployeeId=@EmployeeId And  NameOnCheck Is Not Null And NameOnCheck <> ' '"
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", EmpCheQueInfo(intCheckCount).intEmpID)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    While sqlReaderTPForms.Read
                        EmpCheQueInfo(intCheckCount).strEMpName = StanderdizeCapitalisation(sqlReaderTPForms.Item(0))
                    End While
                Else
                    EmpCheQueInfo(intCheckCount).strEMpName = StanderdizeCapitalisation(sprpaymentSummary_Sheet1.Cells(intLoopCheck, 1).Text)
                End If


                sqlReaderTPForms.Close()
                ' The grid row is marked paid and its mode and date cells are locked, so a second
                ' run with the same cutoff skips it.
                sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentMadeColumn).Value = True
                sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentMadeColumn).Locked = True
                sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentModeColumn).Locked = True
                sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentDateColumn).Locked = True
                intCheckCount = intCheckCount + 1
            End If
        Next
        ' No qualifying row means no cheque; the report table is left as it was.
        If intCheckCount = 0 Then
            MsgBox("Cheque(s) are not pending for " & strCheckDate, MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Trims the array to the filled entries. In the example above, 2 qualifying rows shrink it
        ' to slots 0 and 1, so the insert loop sees only those employees.
        ReDim Preserve EmpCheQueInfo(intCheckCount - 1)

        ' The report table is emptied completely before it is filled, so the report shows only
        ' this run's cheques.
        StrSql = "Delete From [Report Check Table]"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.ExecuteNonQuery()


        ' The shared counter, now equal to the number of cheques, is reused here as the loop
        ' index.
        For intCheckCount = 0 To (EmpCheQueInfo.Length - 1)
            StrSql = "Insert Into [Report Check Table] (EmployeeID,Name,Amount,AmtInWords,Date) " & _
            "Values (@EmployeeID,@Name,@Amount,@AmtInWords,@Date)"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", EmpCheQueInfo(intCheckCount).intEmpID)
            ' A missing name or amount in words is sent as an empty string rather than Nothing.
            sqlCmdTPForms.Parameters.AddWithValue("@Name", If(EmpCheQueInfo(intCheckCount).strEMpName, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@Amount", EmpCheQueInfo(intCheckCount).dblAmount)
            sqlCmdTPForms.Parameters.AddWithValue("@AmtInWords", If(EmpCheQueInfo(intCheckCount).strAmount, ""))
            ' Every row carries the cheque date exactly as typed, not the cutoff date used to pick
            ' the rows.
            sqlCmdTPForms.Parameters.AddWithValue("@Date", strChqDate)
            sqlCmdTPForms.ExecuteNonQuery()
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The saved salary row is marked paid for the month and financial year chosen in the
            ' combo boxes, not for the cutoff date, so the cutoff only selects grid rows. A
            ' timeout of 0 lets the update run with no time limit.
            StrSql = "Update [Monthly Salary Details] Set PaymentMade=1 Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And  FY=@FY And SalMonth=@Month"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", EmpCheQueInfo(intCheckCount).intEmpID)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        Next
        ' The bulk cheque report prints the rows just written to [Report Check Table].
        crBulkCheque = New BulkCheQue
        frmBulkChequePrintObj.crsReportViewer.ReportSource = crBulkCheque
        frmBulkChequePrintObj.Show()
Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The reader may already be closed by the normal path, so it is closed only while it is
        ' still open.
        If sqlReaderTPForms.IsClosed = True Then Exit Sub
        sqlReaderTPForms.Close()
        Exit Sub
L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - mnuPrintCheck_Click", True)
        Resume Err_Handler
    End Sub


    Private Sub mnuDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRow.Click
        On Error GoTo L1
        Dim intLoopCheck As Integer
        Dim intLoopCheck1 As Integer
        Dim strEmpParam As String
        Dim strEmployeeId As String = ""
        ' With delete security on, a confirmation dialog runs first; it sets ExitWithoutDeletion
        ' to cancel the delete.
        If DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion = True Then Me.Cursor = Cursors.Default : Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        If blnReadOnly And blnAdminLevel = False Then
            GoTo Err_Handler
        End If
        CheckDatabaseConnection()
        ' The sheet that has focus decides what gets deleted.
        Select Case Me.ActiveControl.Name
            Case "sprAttaindenceReg"
                intLoopCheck = sprAttaindenceReg_Sheet1.ActiveRowIndex
                ' Selected rows are scanned from the active row downward, so the active row must
                ' fall within the filled rows; selected rows above it are not examined.
                If intLoopCheck = -1 Or intLoopCheck > sprAttaindenceReg_Sheet1.NonEmptyRowCount Then Exit Sub
                If MsgBox("This will delete the Attaindance & Payment details for selected row(s)." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then GoTo Err_Handler
                StrSql = ""
                ' One command gathers every statement. The shared parameters are added once here,
                ' and each selected row adds its own employee parameter.
                sqlCmdTPForms = New SqlClient.SqlCommand()
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
                For intLoopCheck = intLoopCheck To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                    If sprAttaindenceReg_Sheet1.IsSelected(intLoopCheck, 0) = True Then

                        ' The parameter name carries the row index, so row 3 gives @EmployeeId3
                        ' and each statement in the batch binds its own employee.
                        strEmpParam = "@EmployeeId" & intLoopCheck.ToString
                        sqlCmdTPForms.Parameters.AddWithValue(strEmpParam, sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 0).Text.ToString)
                        If StrSql = "" Then
                            StrSql = "Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeductorId=@DeductorId And EmployeeId=" & strEmpParam & " And AY=@FY And MonthName=@Month"
                        Else
                            StrSql = StrSql & vbCrLf & "Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeductorId=@DeductorId And EmployeeId=" & strEmpParam & " And AY=@FY And MonthName=@Month"
                        End If
                        ' Each selected row adds three deletes for the month: the attendance
                        ' entry, the saved salary row and the TDS details, all sent as one batch.
                        StrSql = StrSql & vbCrLf & "Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=" & strEmpParam & " And FY=@FY And SalMonth=@Month"
                        StrSql = StrSql & vbCrLf & "Delete From [Employee TDS Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=" & strEmpParam & " And FY=@FY And MonthName=@Month"
                    End If
                Next
                ' With no selected row the text stays empty and nothing runs, but the notes below
                ' are still set.
                If StrSql = "" Then Exit Select
                CheckDatabaseConnection()
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

            Case "sprpaymentSummary"
                intLoopCheck = sprpaymentSummary_Sheet1.ActiveRowIndex
                ' The totals row at NonEmptyRowCount - 1 lies outside the allowed range.
                If intLoopCheck = -1 Or intLoopCheck > sprpaymentSummary_Sheet1.NonEmptyRowCount - 2 Then Exit Sub
                If MsgBox("Do you want to delete the selected row(s).", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then GoTo Err_Handler
                For intLoopCheck = intLoopCheck To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
                    ' The text is reset on each pass, so the execute step below runs only for rows
                    ' that passed the check.
                    StrSql = ""
                    ' Unselected rows and rows already marked paid are kept. For the rest only the
                    ' salary and TDS rows are deleted; the attendance entry stays.
                    If sprpaymentSummary_Sheet1.IsSelected(intLoopCheck, 0) = True And sprpaymentSummary_Sheet1.Cells(intLoopCheck, intPaymentMadeColumn).Value = False Then

                        strEmployeeId = sprpaymentSummary_Sheet1.Cells(intLoopCheck, 0).Text.ToString
                        StrSql = "Delete From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY And SalMonth=@Month"
                        StrSql = StrSql & vbCrLf & "Delete From [Employee TDS Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY And MonthName=@Month"
                        ' Clears the row's data from column 2 to the end, keeping the ID in column
                        ' 0 and the name in column 1.
                        sprpaymentSummary_Sheet1.ClearRange(intLoopCheck, 2, 1, sprpaymentSummary_Sheet1.ColumnCount, True)

                        'sprAttaindenceReg_Sheet1 unlocking rows whose Payment detail are cleared
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 5).Locked = False
                        ' The attendance sheet is addressed with the same row index as the payment
                        ' sheet, so the two must list employees in the same order.
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 8).Locked = False
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 7).Locked = False
                        ' Column 6 stays locked when its tag reads Locked; otherwise it becomes
                        ' editable again.
                        If sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 6).Tag = "Locked" Then
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 6).Locked = True
                        Else
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, 6).Locked = False
                        End If
                        If blnShowOvertimeColumn = True Then
                            ' The overtime columns are unlocked as two ranges, and only when the
                            ' overtime columns are shown.
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intOvertimeHrsColumn, intLoopCheck, intOTHRSColumnForHoliday).Locked = False
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intOTHRSColumnForWeekDayoff, intLoopCheck, intOTHRSColumnForWeekDayCumHoliday).Locked = False
                        End If
                        If SpecialCommissionApplicable = True Then
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intSpecialCommission).Locked = False
                        End If


                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intAttPaidHoliday).Locked = False
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intAttExtraWorkingDays).Locked = False
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intAttLayOff).Locked = False
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intAttLayOff + 1).Locked = False
                        sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intSpecialDeduction).Locked = False

                        ' A column index of 0 or less means the leave encashment columns are
                        ' absent. Otherwise that column and every column after it, up to the last,
                        ' are unlocked.
                        If intAttLeaveEncashmentColumn > 0 Then
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intAttLeaveEncashmentColumn).Locked = False
                            For intLoopCheck1 = intAttLeaveEncashmentColumn + 1 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                                sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intLoopCheck1).Locked = False
                            Next
                        End If
                        ' The paid leave block runs from the balance column up to the column
                        ' before the paid leave column.
                        For intLoopCheck1 = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                            sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intLoopCheck1).Locked = False
                        Next
                        If intVariableDeductionColumnStart > 0 Then
                            For intLoopCheck1 = intVariableDeductionColumnStart To intAttArearsColumn - 1
                                sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intLoopCheck1).Locked = False
                            Next
                        End If
                        If intAttVariableAllowanceColumnStart > 0 Then
                            Dim shtVarDedEndColumn As Short
                            If intVariableDeductionColumnStart > 0 Then
                                ' The allowances end just before the deduction columns: the
                                ' expression reduces to the deduction start minus 1. With arrears
                                ' at 30 and deductions starting at 25, 30 - 5 - 1 gives 24.
                                ' Without deduction columns they run up to the column before
                                ' arrears.
                                shtVarDedEndColumn = intAttArearsColumn - (intAttArearsColumn - intVariableDeductionColumnStart) - 1
                            Else
                                shtVarDedEndColumn = intAttArearsColumn - 1
                            End If
                            For intLoopCheck1 = intAttVariableAllowanceColumnStart To shtVarDedEndColumn
                                sprAttaindenceReg_Sheet1.Cells(intLoopCheck, intLoopCheck1).Locked = False
                            Next
                        End If
                    End If
                    ' Runs per row, so each deleted employee gets its own command with one
                    ' @EmployeeID parameter.
                    If StrSql <> "" Then
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", strEmployeeId)
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If

                Next
        End Select
        ' After either branch, and even when nothing was deleted, the notes on the first row's
        ' loan, advance and TDS cells are set again with red indicators.
        sprpaymentSummary_Sheet1.Cells(0, intLoanColumn).Note = "If salary payable is less than Loan Installment , in that case installment will not deducted & it is indicated by negative amount."
        sprpaymentSummary_Sheet1.Cells(0, intLoanColumn).NoteIndicatorColor = Color.Red
        sprpaymentSummary_Sheet1.Cells(0, intAdvanceColumn).NoteIndicatorColor = Color.Red
        sprpaymentSummary_Sheet1.Cells(0, intAdvanceColumn).Note = "If salary payable is less than Advance , in that case the advance of this month is caryy forward to next month & it is indicated by negative amount."
        sprpaymentSummary_Sheet1.Cells(0, intTDSColumn).Note = "If TDS is less than salary payable the TDS will not deducted , it will consider zero TDS for selected Month and it will automatically bifurcate in remaining months."
        sprpaymentSummary_Sheet1.Cells(0, intTDSColumn).NoteIndicatorColor = Color.Red


' The read-only guard jumps here, so the wait cursor is always reset before leaving.
Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmDeductorwiseEmployeePaymentStructure - mnuDeleteRow_Click", True)
        Resume Err_Handler
    End Sub


    Private Sub mnuSearchEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchEmployee.Click
        Dim intFoundRow As Integer
        Dim intFoundColumn As Integer
        On Error GoTo L1
        Dim strSearch As String
        ' The search runs on whichever sheet has focus.
        Select Case Me.ActiveControl.Name
            Case "sprAttaindenceReg"
                If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
                strSearch = InputBox("Enter the Employee Name to Search.", "", "")
                If strSearch = "" Then Exit Sub
                ' The range runs from row 0, column 0 to the last non-empty row, column 3. The
                ' code treats -1 in the found row or column as no match and then leaves the active
                ' cell unchanged.
                sprAttaindenceReg.Search(0, strSearch, False, False, False, True, 0, 0, sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, 3, intFoundRow, intFoundColumn)
                If Not (intFoundRow = -1) And Not (intFoundColumn = -1) Then
                    sprAttaindenceReg_Sheet1.SetActiveCell(intFoundRow, intFoundColumn)
                End If
            Case "sprpaymentSummary"
                ' A count of 1 means only the totals row is present, so there is no employee to
                ' find.
                If sprpaymentSummary_Sheet1.NonEmptyRowCount = 1 Then Exit Sub
                strSearch = InputBox("Enter the Employee Name to Search.", "", "")
                If strSearch = "" Then Exit Sub
                sprpaymentSummary.Search(0, strSearch, False, False, False, True, 0, 0, sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, 3, intFoundRow, intFoundColumn)
                If Not (intFoundRow = -1) And Not (intFoundColumn = -1) Then
                    sprpaymentSummary_Sheet1.SetActiveCell(intFoundRow, intFoundColumn)
                End If

        End Select
Err_Handler:
        Me.Cursor = Cursors.Default
        Exit Sub

L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - mnuSearchEMployee_Click", True)
        Resume Err_Handler
    End Sub

    Private Sub mnuOpenCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCalculator.Click
        Try
            ' The calculator is started from a fixed system path; a failure to start it is logged
            ' instead of raised.
            Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            LogError(ex.Message, "mnuCalculator_Click", True)
        End Try


    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        On Error GoTo L1
        ' The F5 button runs the same prepare-salary handler as the menu item; any error is logged
        ' and swallowed.
        btnPaymentDetails_Click(sender, e)
L0:     Exit Sub
L1:     LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - sprAttaindenceReg_EnterCell", True)
        Resume L0
    End Sub
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ' F7 prints cheques through the same handler as the menu command, with the same checks and
        ' prompts.
        mnuPrintCheck_Click(sender, e)
    End Sub
    Private Sub cboPFStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPFStatus.SelectedIndexChanged
        ' Choosing a PF status reloads the month, except while the form is still loading or when
        ' the selection is cleared, so setup does not trigger reloads.
        If Not (cboPFStatus.SelectedIndex = -1 Or blnLoadInProgress = True) Then
            cboMonth_SelectedIndexChanged(sender, e)
        End If

    End Sub

    Private Sub PaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentDetails.Click
        On Error GoTo Err_Handler
        ' The menu item shares the F5 handler; the cursor is reset afterwards.
        btnPaymentDetails_Click(sender, e)
        Me.Cursor = Cursors.Default
L0:     Exit Sub
Err_Handler:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - PaymentDetails_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Prepare Salary Sheet (F5): saves the month's attendance, loads the month again so the
    ''' payment rows are worked out from it, and saves the payment details of every listed employee
    ''' whose salary of the month is not saved yet. The attendance of a prepared row is locked, as
    ''' a locked column 5 marks a prepared salary elsewhere on the form; the payment details sheet
    ''' gets the focus.
    ''' </summary>
    Private Sub btnPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L1
        Dim intLoopRow As Integer
        Dim intLoopColumn As Integer
        Dim intPrepared As Integer
        Dim lstSavedEmployees As New List(Of String)

        ' Read-only users without admin rights leave without a message.
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        If cboFinancialYear.Text = "" Or cboMonth.SelectedIndex = -1 Or sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Select the Month First to Load the Employee for that Month in Salary Processing", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Attendance is saved before the month is reloaded, so the payment rows are worked out
        ' from the values just saved.
        SaveAttendanceDetails()
        cboMonth_SelectedIndexChanged(sender, e)
        ' The month loader enables this button only after a complete load; a month it refuses
        ' (renewal due) or could not load has nothing to prepare.
        If butSaveAttendanceDetails.Enabled = False Or sprpaymentSummary_Sheet1.NonEmptyRowCount <= 1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        ' Collects the employees already saved for this month. Both sides of the month comparison
        ' are upper case, so the case of the stored month name does not matter.
        StrSql = "Select EmployeeID From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And Upper(SalMonth)=@SalMonth"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        While sqlReaderTPForms.Read
            ' IDs are trimmed here and in the grid check below, so padding in either source does
            ' not hide a match.
            lstSavedEmployees.Add(Trim(sqlReaderTPForms.Item(0).ToString))
        End While
        sqlReaderTPForms.Close()

        ' The last non-empty row of the payment details is the totals row.
        For intLoopRow = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2
            ' Rows with a blank ID are neither saved nor locked.
            If Trim(sprpaymentSummary_Sheet1.Cells(intLoopRow, 0).Text) <> "" Then
                If lstSavedEmployees.Contains(Trim(sprpaymentSummary_Sheet1.Cells(intLoopRow, 0).Text)) = False Then
                    ' Only employees without a saved row are passed to ModifyDetails by grid row
                    ' index, so running this again skips them. Employees already saved still get
                    ' their attendance locked below.
                    ModifyDetails(intLoopRow)
                    intPrepared = intPrepared + 1
                End If
                ' The arrears button stays usable; it shows the arrears read-only once column 5 is locked.
                For intLoopColumn = 5 To sprAttaindenceReg_Sheet1.ColumnCount - 1
                    If intLoopColumn <> intAttArearsColumn Then sprAttaindenceReg_Sheet1.Cells(intLoopRow, intLoopColumn).Locked = True
                Next
            End If
        Next
        Me.Cursor = Cursors.Default
        ' A count of 0 means every listed employee already had a saved row for the month.
        If intPrepared = 0 Then
            MsgBox("Payment Details for " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text & " are already prepared.", MsgBoxStyle.Information)
        Else
            MsgBox("Payment Details prepared for " & intPrepared.ToString & " Employee(s) for " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text & ".", MsgBoxStyle.Information)
        End If
        sprpaymentSummary.Focus()
        sprpaymentSummary_Sheet1.SetActiveCell(0, 0)
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The null-conditional close copes with a reader that was never opened; the cursor is
        ' reset on both the normal and the error path.
        sqlReaderTPForms?.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - btnPaymentDetails_Click", True)
        Resume L0
    End Sub


    Private Sub mnuExportPayslips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportPayslips.Click
        On Error GoTo L1

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Contoso Payroll Systems Inc." & vbCrLf & "Ph: (555) 0100000(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        If blnReadOnly And blnAdminLevel = False Then
            Exit Sub
        End If
        ' Payslips are exported from the payment details sheet only.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To Export Salary Slips Select Payment Details below.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A count of 1 means only the totals row is present, so there is no payslip to export.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 1 Then
            Exit Sub
        End If

        Dim intColumnLoop2 As Integer
        ' Both flags put GeneratePayslip into export-for-all mode. The exit block clears them
        ' again, so later payslip runs are not left in that mode.
        blnGeneratePayslipForAll = True
        blnExportPayslipForAll = True
        ' With year-to-date details switched on, a SUM select list is built for GeneratePayslip to
        ' total the year's values of the fixed deductions and of each variable column.
        If blnPrintYtoDDetailsInPayslip = True Then
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt"
            If SpecialCommissionApplicable = True Then
                strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            End If
            If blnShowOvertimeColumn = True Then
                strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            End If
            ' Earning columns run from 6 up to the column before gross salary and are aliased A
            ' plus the column index. Deduction columns run from the column after gross up to the
            ' one before PF and are aliased D. For example, gross at 10 and PF at 14 give A6 to A9
            ' and D11 to D13. The header text in row 1 is used as the database column name.
            For intColumnLoop2 = 6 To intGrossSalaryColumn - 1
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumnLoop2).Text & "]) AS A" & intColumnLoop2.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumnLoop2).Text & "]) As A" & intColumnLoop2.ToString
                End If
            Next
            For intColumnLoop2 = intGrossSalaryColumn + 1 To intPFColumn - 1
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumnLoop2).Text & "]) As D" & intColumnLoop2.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumnLoop2).Text & "]) As D" & intColumnLoop2.ToString
                End If
            Next
        End If

        ' GeneratePayslip reads the flags and the select list set above; when it returns, the exit
        ' block below resets them.
        GeneratePayslip()


Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        blnGeneratePayslipForAll = False
        blnExportPayslipForAll = False
        lblExport.Visible = False
        Exit Sub
L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - mnuExportPayslips_Click", True)
        Resume Err_Handler
    End Sub

    Private Sub mnuGenerateEtransferFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenerateEtransferFile.Click
        On Error GoTo L1
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Payroll Systems Inc." & vbCrLf & "Ph: (555) 0100000(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        If blnReadOnly And blnAdminLevel = False Then
            Exit Sub
        End If

        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            MsgBox("To Prepare e-Transfer Text File Please Select Payment Details Table Given Below.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The month, its index and the financial year are copied into shared variables for the
        ' transfer form to read.
        strMonth = cboMonth.Text
        intAttendancePaymentMonthIndex = cboMonth.SelectedIndex
        strFinancialYear = cboFinancialYear.Text
        ' The period is the month text plus the last two of the label's final four characters; a
        ' label ending in 1234 adds 34. Its capitalisation is then standardised.
        strSalPeriod = cboMonth.Text & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right(lblPeriodTo.Text, 4), 2)
        strSalPeriod = StanderdizeCapitalisation(strSalPeriod)
        ' The transfer form does the rest; this handler only sets up the shared values and opens
        ' it.
        frmESalaryTransfer.Show()

Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - mnuGenerateEtransferFile_Click", True)
        Resume Err_Handler
    End Sub
End Class
