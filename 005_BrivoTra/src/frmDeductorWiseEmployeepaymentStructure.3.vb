' Builds a payslip advance summary and sets up the deductor-wise payment form when it opens and
' while it is in use. LoadAdvanceSummaryForPayslip fills six in-memory tables for the current
' deductor, optionally narrowed to one employee. It then walks every advance of every employee who
' has one and appends an outstanding-balance row to the caller's table. The Load handler reads
' shared settings and feature flags, fills the filter combos and loads the year's salary details.
' It raises blnLoadInProgress and blnDoNotLoadEmployee at the start and clears them at L0 on both
' the normal and the error path.
Imports System.Data.SqlClient

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''Hide Column


    Private Sub LoadAdvanceSummaryForPayslip(ByRef dtAdvanceReport As DataTable, Optional ByVal strPayslipEmployeeID As String = "")
        ' Any runtime error jumps to L1, shows a message and resumes at L0, which ends the method;
        ' rows already appended to dtAdvanceReport stay there.
        On Error GoTo L1
        Dim iLoop, j, intLoop1, iAllowanceLoop, iLeaveLoop, iArrearMonth As Integer
        Dim strMonth, strYear As String
        Dim iMonth As Short, iMonAdvID As Long
        Dim iFY, iFY_Received As Short
        Dim dblAdvanceTaken, dblarrearMonthsOLD, dblarrearMonthsNew As Double
        Dim dblAdvanceReceived As Double
        Dim dblAdvanceAdjusted As Double
        Dim strEmployeeID As String

        Dim strSortOrder As String
        Dim intAdjustmentOrder As Integer
        Dim lngRowCount As Long = 0

        ' The seven columns are added without a type, so DataTable makes them String columns; a
        ' caller passing a table that already has any of these names gets a duplicate-column
        ' error, which the handler catches.
        dtAdvanceReport.Columns.Add("EmployeeID")
        dtAdvanceReport.Columns.Add("EmpCode")
        dtAdvanceReport.Columns.Add("AdvanceDate")
        dtAdvanceReport.Columns.Add("AdvanceTaken")
        dtAdvanceReport.Columns.Add("AdvanceDeducted")
        dtAdvanceReport.Columns.Add("AdvanceRapaid")
        dtAdvanceReport.Columns.Add("Balance")

        Dim dsEmp As New DataSet
        Dim adEmp As New SqlDataAdapter
        Dim dtEmp As New DataTable

        ' An empty employee ID means every employee of the deductor; otherwise each of the six
        ' queries gets the same @EmployeeID parameter.
        If strPayslipEmployeeID = "" Then
            StrSql = "Select EmpId, EmployeeID , FirstName,MiddleName,LastName,Department,Designation,LeavingDate, WorkingAT, Branch From EmployeeInfo Where DeductorId =" & intDeductorId.ToString
        Else
            StrSql = "Select EmpId, EmployeeID , FirstName,MiddleName,LastName,Department,Designation,LeavingDate, WorkingAT, Branch From EmployeeInfo Where DeductorId =" & intDeductorId.ToString & " And EmployeeID = @EmployeeID"

        End If
        CheckDatabaseConnection()
        adEmp = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then adEmp.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        adEmp.Fill(dsEmp, "EmployeeInfo")
        dtEmp = dsEmp.Tables(0)
        Dim dsOtherAdvance As New DataSet
        Dim daOtherAdvance As New SqlDataAdapter
        Dim dtOtherAdvance As New DataTable
        If strPayslipEmployeeID = "" Then
            ' Repayments received against an advance, linked to it through MonAdvID, and summed
            ' later per advance.
            StrSql = "Select ID ,MonAdvID,EmployeeID,AdvReceivedDate,AmountReceived,PaymentDetails From [EmployeeAdvanceReceivedDetails]  Where DeductorID=" & intDeductorId.ToString
        Else
            StrSql = "Select ID ,MonAdvID,EmployeeID,AdvReceivedDate,AmountReceived,PaymentDetails From [EmployeeAdvanceReceivedDetails]  Where DeductorID=" & intDeductorId.ToString & " And EmployeeID= @EmployeeID"

        End If
        CheckDatabaseConnection()
        daOtherAdvance = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then daOtherAdvance.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        daOtherAdvance.Fill(dsOtherAdvance, "OtherAdvance")
        dtOtherAdvance = dsOtherAdvance.Tables("OtherAdvance")

        Dim dsAdvance As New DataSet
        Dim daAdvance As New SqlDataAdapter
        Dim dtAdvance As DataTable
        If strPayslipEmployeeID = "" Then
            ' MonthID here is the calendar month (1 to 12) of AdvanceDate, not a position within
            ' the financial year; the loop below stores it in iFY.
            StrSql = "Select EmployeeID, MonAdvID,AdvanceDate,Advance, month(AdvanceDate)as MonthID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " Order By EmployeeID, MonAdvID"
        Else
            StrSql = "Select EmployeeID, MonAdvID,AdvanceDate,Advance, month(AdvanceDate)as MonthID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID = @EmployeeID" & " Order By EmployeeID, MonAdvID"

        End If
        CheckDatabaseConnection()
        daAdvance = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then daAdvance.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        daAdvance.Fill(dsAdvance, "Employee Monthly Advance Details")
        dtAdvance = dsAdvance.Tables(0)

        Dim dsAdvanceAdjustment As New DataSet
        Dim daAdvanceAdjustment As New SqlDataAdapter
        Dim dtAdvanceAdjustment As DataTable
        If strPayslipEmployeeID = "" Then
            ' Adjustment rows carry Month as a text month name and Year as text, and both are
            ' matched as strings further down.
            StrSql = "Select * From [Advance Adjustment Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " Order by EmployeeID, MonAdvID"
        Else
            StrSql = "Select * From [Advance Adjustment Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID = @EmployeeID" & " Order by EmployeeID, MonAdvID"

        End If
        CheckDatabaseConnection()
        daAdvanceAdjustment = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then daAdvanceAdjustment.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        daAdvanceAdjustment.Fill(dsAdvanceAdjustment, "Advance Adjustment Details")
        dtAdvanceAdjustment = dsAdvanceAdjustment.Tables(0)

        Dim dsSalary As New DataSet
        Dim daSalary As New SqlDataAdapter
        Dim dtSalary As DataTable
        If strPayslipEmployeeID = "" Then
            ' Salary rows are limited to employees who have at least one advance, so the salary
            ' checks below only ever look at relevant rows.
            StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID IN (Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " ) Order By EmployeeID, MonthID Desc "
        Else
            StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID IN (Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID = @EmployeeID" & " ) Order By EmployeeID, MonthID Desc "
        End If
        CheckDatabaseConnection()
        daSalary = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then daSalary.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        daSalary.Fill(dsSalary, "Monthly Salary Details")
        dtSalary = dsSalary.Tables(0)

        Dim dsAdvanceEmployee As New DataSet
        Dim daAdvanceEmployee As New SqlDataAdapter
        Dim dtAdvanceEmployee As DataTable
        If strPayslipEmployeeID = "" Then
            ' This distinct employee list drives the outer loop, so an employee appears in the
            ' report only if they have an advance row.
            StrSql = "Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
        Else
            StrSql = "Select Distinct EmployeeID From [Employee Monthly Advance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And EmployeeID= @EmployeeID"
        End If
        CheckDatabaseConnection()
        daAdvanceEmployee = New SqlDataAdapter(StrSql, cnTpForms)
        If strPayslipEmployeeID <> "" Then daAdvanceEmployee.SelectCommand.Parameters.AddWithValue("@EmployeeID", strPayslipEmployeeID)
        daAdvanceEmployee.Fill(dsAdvanceEmployee, "Advance Pending")
        dtAdvanceEmployee = dsAdvanceEmployee.Tables(0)
        Dim strPayrollMonth As String

        ' Totals are reset per employee and again per advance, so every report row stands alone
        ' and nothing carries over between advances.
        For iLoop = 0 To dtAdvanceEmployee.Rows.Count - 1
            dblAdvanceTaken = 0
            dblAdvanceAdjusted = 0
            dblarrearMonthsNew = 0
            dblAdvanceReceived = 0
            strEmployeeID = dtAdvanceEmployee.Rows(iLoop).Item("EmployeeID")
            ' The filter puts EmployeeID in unquoted, so the ID has to be numeric text; the same
            ' Select is run again on each access below.
            For intLoop1 = 0 To dtAdvance.Select("EmployeeID =" & strEmployeeID).Length - 1
                dblAdvanceTaken = 0
                dblAdvanceAdjusted = 0
                dblarrearMonthsNew = 0
                ' AdvanceDate is kept as text, and its last four characters are taken as the
                ' calendar year when the financial year is worked out.
                strPayrollMonth = dtAdvance.Select("EmployeeID =" & strEmployeeID)(intLoop1).Item("AdvanceDate")
                iMonAdvID = dtAdvance.Select("EmployeeID =" & strEmployeeID)(intLoop1).Item("MonAdvID")
                iFY = dtAdvance.Select("EmployeeID =" & strEmployeeID)(intLoop1).Item("MonthID")
                dblAdvanceTaken = CDbl(dtAdvance.Select("EmployeeID =" & strEmployeeID)(intLoop1).Item("Advance"))
                ' This branch handles advances with no adjustment row for their MonAdvID; the Else
                ' branch handles advances that already have adjustments.
                If dtAdvanceAdjustment.Select("EmployeeID =" & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString).Length = 0 Then
                    ' The first month in cboMonth tells whether the financial year starts in April
                    ' or March. The calendar month is turned into a zero-based position and a
                    ' start year: with APR, February 2024 (iFY 2) gives iMonth 10 and year 2023,
                    ' and November 2023 gives iMonth 7 and year 2023.
                    If cboMonth.Items(0) = "APR" Then
                        If iFY >= 4 And iFY <= 12 Then
                            strYear = Strings.Right(strPayrollMonth, 4)
                            iMonth = iFY - 4
                        Else
                            strYear = (Val(Strings.Right(strPayrollMonth, 4)) - 1).ToString
                            iMonth = iFY + 8
                        End If
                    ElseIf cboMonth.Items(0) = "MAR" Then
                        If iFY >= 3 And iFY <= 12 Then
                            strYear = Strings.Right(strPayrollMonth, 4)
                            iMonth = iFY - 3
                        Else
                            iMonth = iFY + 9
                            strYear = (Val(Strings.Right(strPayrollMonth, 4)) - 1).ToString
                        End If
                    End If
                    ' Sums every adjustment this employee booked in the advance's month and year.
                    ' Compute returns DBNull when no row matches, which gives 0. IIf evaluates
                    ' both arguments, so Compute runs twice.
                    dblarrearMonthsNew = IIf(IsDBNull(dtAdvanceAdjustment.Compute("Sum(AdjustedAmount)", " EmployeeID = " & strEmployeeID & " And [Month] = '" & ConvertMonthToString(iFY) & "' And Year ='" & strYear & "'")), 0, dtAdvanceAdjustment.Compute("Sum(AdjustedAmount)", " EmployeeID = " & strEmployeeID & " And [Month] = '" & ConvertMonthToString(iFY) & "' And Year ='" & strYear & "'"))
                    'Getting the Month Advance;
                    Dim dblTempMonthAdvance As Double = 0
                    ' Looks up the salary row at the same month position and financial year and
                    ' takes its Advance column, or 0 when no salary row exists.
                    If dtSalary.Select("EmployeeID =" & strEmployeeID & " And MonthID =" & CInt(iMonth.ToString) & " And FY ='" & strYear & "'").Length > 0 Then
                        dblTempMonthAdvance = Val(dtSalary.Select("EmployeeID =" & strEmployeeID & " And MonthID =" & CInt(iMonth.ToString) & " And FY ='" & strYear & "'")(0).Item("Advance"))
                    End If
                    ' When that month's salary advance, less the month's adjustments, covers the
                    ' advance, no row is written. For example, 5000 taken, 6000 on the salary and
                    ' 1000 adjusted gives 5000 <= 5000, so the advance is skipped.
                    If dblAdvanceTaken <= dblTempMonthAdvance - dblarrearMonthsNew Then
                        GoTo L3
                    End If
                    ' Advances dated after the period shown in lblPeriodTo are skipped as well;
                    ' both strings have to parse as dates.
                    If CDate(strPayrollMonth) > CDate(lblPeriodTo.Text) Then
                        GoTo L3
                    End If
                    ' With no adjustments, the whole advance is outstanding, so the deducted and
                    ' repaid columns are 0 and the balance equals the amount taken.
                    Dim dtAdvanceReportRow As DataRow = dtAdvanceReport.NewRow
                    dtAdvanceReportRow("EmployeeID") = Val(strEmployeeID)
                    ' Assumes the employee exists in EmployeeInfo; otherwise index 0 throws and
                    ' the handler stops the whole report.
                    dtAdvanceReportRow("EmpCode") = dtEmp.Select("EmployeeID =" & strEmployeeID)(0).Item("EmpID")
                    dtAdvanceReportRow("AdvanceDate") = strPayrollMonth
                    dtAdvanceReportRow("AdvanceTaken") = dblAdvanceTaken
                    dtAdvanceReportRow("AdvanceDeducted") = 0
                    dtAdvanceReportRow("AdvanceRapaid") = 0
                    dtAdvanceReportRow("Balance") = dblAdvanceTaken
                    dtAdvanceReport.Rows.Add(dtAdvanceReportRow)
                    lngRowCount = lngRowCount + 1
                Else
                    ' Same month-position and start-year mapping as the first branch; strYear is
                    ' then set again for each adjustment row below.
                    If cboMonth.Items(0) = "APR" Then
                        If iFY >= 4 And iFY <= 12 Then
                            strYear = Strings.Right(strPayrollMonth, 4)
                            iMonth = iFY - 4
                        Else
                            strYear = (Val(Strings.Right(strPayrollMonth, 4)) - 1).ToString
                            iMonth = iFY + 8
                        End If
                    ElseIf cboMonth.Items(0) = "MAR" Then
                        If iFY >= 3 And iFY <= 12 Then
                            strYear = Strings.Right(strPayrollMonth, 4)
                            iMonth = iFY - 3
                        Else
                            iMonth = iFY + 9
                            strYear = (Val(Strings.Right(strPayrollMonth, 4)) - 1).ToString
                        End If
                    End If

                    'Checking for Adjustment in Last Month For Fixed Advance
                    For iLoop1 = 0 To dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString).Length - 1
                        ' For each adjustment of this advance, the start year comes from the
                        ' adjustment's own Year. With an April start, JAN to MAR fall in the year
                        ' before, so FEB 2024 maps to 2023; with a March start, only JAN and FEB
                        ' move back.
                        strMonth = dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString)(iLoop1).Item("Month")
                        If cboMonth.Items(0) = "APR" Then
                            Select Case strMonth.ToUpper
                                Case "JAN", "FEB", "MAR"
                                    strYear = dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString)(iLoop1).Item("Year")
                                    strYear = (Val(strYear) - 1).ToString
                                Case Else
                                    strYear = dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString)(iLoop1).Item("Year")
                            End Select
                        ElseIf cboMonth.Items(0) = "MAR" Then
                            Select Case strMonth.ToUpper
                                Case "JAN", "FEB"
                                    strYear = dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString)(iLoop1).Item("Year")
                                    strYear = (Val(strYear) - 1).ToString
                                Case Else
                                    strYear = dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString)(iLoop1).Item("Year")
                            End Select
                        End If
                        ' An adjustment counts only when a salary row exists for that month name
                        ' and financial year; the amount added is that of the first adjustment row
                        ' matching this month and advance.
                        If dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And Month = '" & strMonth & "' And MonAdvID =" & iMonAdvID.ToString).Length > 0 And dtSalary.Select("EmployeeID = " & strEmployeeID & " And SalMonth = '" & strMonth & "' And FY ='" & strYear & "'").Length > 0 Then
                            dblAdvanceAdjusted = dblAdvanceAdjusted + dtAdvanceAdjustment.Select("EmployeeID = " & strEmployeeID & " And Month = '" & strMonth & "' And MonAdvID =" & iMonAdvID.ToString)(0).Item("AdjustedAmount")
                        End If
                    Next
                    ' Repayments for this advance are summed from the received-details table; Val
                    ' turns the Compute result into a Double.
                    Dim dblAdvanceReceivived As Double = 0
                    If dtOtherAdvance.Select("EmployeeID =" & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString).Length > 0 Then
                        dblAdvanceReceivived = Val(dtOtherAdvance.Compute("sum(AmountReceived)", "EmployeeID =" & strEmployeeID & " And MonAdvID =" & iMonAdvID.ToString))
                    End If
                    ' Advances fully recovered through deductions plus repayments are left out.
                    ' For example, 10000 taken, 6000 deducted and 4000 repaid is skipped, while
                    ' 3000 repaid would leave a balance of 1000.
                    If dblAdvanceAdjusted + dblAdvanceReceivived >= dblAdvanceTaken Then
                        GoTo L3
                    End If
                    If CDate(strPayrollMonth) > CDate(lblPeriodTo.Text) Then
                        GoTo L3
                    End If
                    Dim dtAdvanceReportRow As DataRow = dtAdvanceReport.NewRow
                    dtAdvanceReportRow("EmployeeID") = Val(strEmployeeID)
                    dtAdvanceReportRow("EmpCode") = dtEmp.Select("EmployeeID =" & strEmployeeID)(0).Item("EmpID").ToString
                    dtAdvanceReportRow("AdvanceDate") = strPayrollMonth
                    dtAdvanceReportRow("AdvanceTaken") = dblAdvanceTaken
                    dtAdvanceReportRow("AdvanceDeducted") = dblAdvanceAdjusted
                    dtAdvanceReportRow("AdvanceRapaid") = dblAdvanceReceivived
                    ' The balance is the amount taken less salary deductions and direct
                    ' repayments.
                    dtAdvanceReportRow("Balance") = dblAdvanceTaken - dblAdvanceAdjusted - dblAdvanceReceivived
                    dtAdvanceReport.Rows.Add(dtAdvanceReportRow)
                    lngRowCount = lngRowCount + 1

                End If
' Every skip jumps here, so control moves straight on to the employee's next advance.
L3:
            Next
        Next
L0:
        Exit Sub
L1:
        ' Shows the error text, then resumes at L0 so the method exits without running the rest of
        ' the loop.
        MsgBox("Error at frmDeductorWiseEmployeepaymentStructure-LoadAdvanceSummaryForPayslip :-" & Err.Description)
        Resume L0
    End Sub


    ''' <summary>
    ''' Runs on every activation, so the form returns to maximized each time it regains focus.
    ''' </summary>
    Private Sub frmDeductorWiseEmployeepaymentStructure_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmDeductorWiseEmployeepaymentStructure_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Errors are logged through Errors.LogError rather than shown in a message box, then
        ' control resumes at L0.
        On Error GoTo L1
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape only closes the auto-calculate arrears panel when it is open; otherwise
                ' it does nothing.
                If pnlautoCalculateArrears.Visible = True Then
                    pnlautoCalculateArrears.Visible = False
                End If
            Case Keys.F5
                ' F5 and F7 reuse the button click handlers, passing the key event arguments as
                ' their EventArgs.
                btnF5_Click(sender, e)
            Case Keys.F6
            Case Keys.F7
                btnF7_Click(sender, e)
            Case Keys.T + Keys.Control + Keys.Alt
                ' Starts the calculator executable in the startup folder and passes it the
                ' selected financial year and a licence label, which is "LIC_VERSION" for the
                ' three licensed types and "Demo" for any other.
                Shell(Application.StartupPath & "\TaxPro Calc.exe " & frmOrganisationIndex.cboFinancialYear.Text & " ENTERPRIZE " & IIf(LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_FREE, "LIC_VERSION", "Demo"), vbNormalFocus)
        End Select
L0:
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure_KeyDown", True)
        Resume L0
    End Sub
    Private Sub frmDeductorWiseEmployeepaymentStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Called before the error handler is installed, so an exception here leaves Load unhandled
        ' instead of going to L1.
        CreateMailSettingTable()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        CheckDatabaseConnection()
        ' These flags stay set while the combos are filled and their selections changed below, and
        ' are cleared again at L0.
        blnLoadInProgress = True
        blnDoNotLoadEmployee = True
        FormSettings()
        ' The feature table holds encrypted IDs, so the number is encrypted before it is compared.
        ' When the feature is present, the first attendance-allowance row gives the day count,
        ' with DBNull or no rows giving 0.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(12.ToString) & "'").Length > 0 Then
            StrSql = "Select * From [Attendance Allowance Details] Where DeductorId=" & intDeductorId.ToString
            CheckDatabaseConnection()
            adAttendanceAllowance = New SqlDataAdapter(StrSql, cnTpForms)
            adAttendanceAllowance.Fill(dsAttendanceAllowance, "AttendanceAllowance")
            intAttendanceAllowanceGivenForDays = 0
            If dsAttendanceAllowance.Tables(0).Rows.Count > 0 Then
                intAttendanceAllowanceGivenForDays = Val(IIf(IsDBNull(dsAttendanceAllowance.Tables(0).Rows(0).Item("AllowanceForDays")), 0, dsAttendanceAllowance.Tables(0).Rows(0).Item("AllowanceForDays")))
            End If
        End If
L20:
        ' The name is built step by step: the middle name is added only after a first name, and
        ' the last name only after a middle name. Each & is doubled so the label shows it as a
        ' literal character instead of a mnemonic marker.
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            strName = UCase(frmOrganisationIndex.txtFirstName.Text)
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                strName = strName & " " & UCase(frmOrganisationIndex.txtMiddleName.Text)
                If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                    strName = strName & " " & UCase(frmOrganisationIndex.txtLastName.Text)
                End If
            End If
        End If
        lblDeductorPayName.Text = Replace(Trim(strName), "&", "&&")
        cboFinancialYear.Items.Clear()
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        ' Shift handling is switched on whenever the shared shift-department table has any rows.
        If ShiftDepartment.Tables(0).Rows.Count > 0 Then
            blnShiftApplicable = True
        Else
            blnShiftApplicable = False
        End If
        LoadBranchCombo()
        ' This flag is only ever set to True here and is never reset to False in this handler.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(5.ToString) & "'").Length > 0 Then
            blnFBPActivated = True
        End If
        If blnReadOnly = True Then
            ' The read-only notice appears only for non-admin users; admins never see it, even in
            ' read-only mode.
            If blnAdminLevel = False Then
                lblReadOnly.Visible = True
            End If
        End If
        If blnAdminLevel = False Then
            ' Only non-admin users load the salary sheet structure rows that have a column name,
            ' and those rows go into dtHiddenCols.
            StrSql = "Select * From SalarySheetStructure Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ColName Is Not Null And ColName <> ''"
            CheckDatabaseConnection()
            adSalHiddenCols = New SqlDataAdapter(StrSql, cnTpForms)
            adSalHiddenCols.Fill(dtHiddenCols)
        End If
        ' The attendance import button is shown when the feature is present or the licence number
        ' matches this specific value.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(11.ToString()) & "'").Length > 0 Then
            butImportAttendanceTemplate.Visible = True
        ElseIf LicenseTPCRN = "1559821910" Then
            butImportAttendanceTemplate.Visible = True
        Else
            butImportAttendanceTemplate.Visible = False
        End If
        butSaveAttendanceDetails.Visible = True
        ' The financial year follows the index form's selection, and every other filter combo
        ' starts at its first entry.
        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        cboBranch.SelectedIndex = 0
        cboClass.SelectedIndex = 0
        cboPFStatus.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0

        StrSql = ""
        ' The year filter uses the first four characters of the selected financial year text. The
        ' dataset is cleared first so that reloading does not stack rows from an earlier fill.
        StrSql = "select EmployeeID,SalMonth,MonthID,ESIC,FY from [Monthly Salary Details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' And FY ='" & Strings.Left(cboFinancialYear.Text, 4) & "' order by MonthID"
        CheckDatabaseConnection()
        daSalaryDetails = New SqlDataAdapter(StrSql, cnTpForms)
        dsSalaryDetails.Clear()
        daSalaryDetails.Fill(dsSalaryDetails, "SalaryDetails")
        If blnPaidLeaveCustomizationLWCOALOD = True Then
            DBChange.CheckCustomizePaidLeaveManagementTable()
        End If

        If blnImportAttendanceAndPaidLeaveFromExcel = True Then
            ' For this same licence number, the attendance template menu item is never made
            ' visible, even when importing from Excel is enabled.
            If LicenseTPCRN <> "1559821910" Then
                DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Visible = True
            End If
        Else
            DownloadExcelTemplateForAttendanceAndPaidLeaveToolStripMenuItem.Visible = False
        End If
        ' One flag shows or hides both the variable allowance and deduction import button and its
        ' template menu item together.
        If blnImportVariableAllowanceAndDeductionFromExcel = True Then
            btnImportAllowanceAndDeductionTemplate.Visible = True
            DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Visible = True
        Else
            DownloadExcelTemplateForVariableAllowanceAndDeductionToolStripMenuItem.Visible = False
            btnImportAllowanceAndDeductionTemplate.Visible = False
        End If
        LoadCustomizeEmployement()
        ' Grid, panel and group widths follow the primary screen's working area, leaving a small
        ' margin.
        Me.sprAttaindenceReg.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
        Me.sprpaymentSummary.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
        Me.pnlOpeningBalance.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
        Me.GroupBox2.Width = Screen.PrimaryScreen.WorkingArea.Width - 10
' Both the normal path and the error path reach this cleanup, which closes the shared reader when
' it is open, clears the load flags and restores the cursor.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If
        blnLoadInProgress = False
        blnDoNotLoadEmployee = False
        UpdateTableInfo()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure_Load", True)
        Resume L0
    End Sub

End Class
