' Runs when a pay month is chosen. It works out the pay period's start and end dates from the
' financial year and the month-start settings, and counts the whole weeks in that period. It stops
' if the period runs past the licence's validity date. It then loads the month's allowance slabs,
' the latest allowance formulae per branch, the Dearness Allowance percent, arrears and attendance
' history into shared datasets. LoadEmployeeInfo fills the payment grid, and each column from 2 to
' intSalaryPayable is then summed into the grid's last non-empty row. The slab and formula queries
' filter on lblPeriodTo, so the period labels must be set first.
Imports TaxPro
Imports System.Data.SqlClient
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Any runtime error jumps to Err_Handler1, which logs it and resumes at Err_Handler; that
        ' path skips the lines that re-enable the import and save buttons, so they stay disabled
        ' after a failed load.
        On Error GoTo Err_Handler1
        Dim i, j, l, m, dblTotalGrossAmt, intTotalWeeks, intWeekPresentDays, intMonth As Integer
        Dim strTotalGrossAmt, strFirstSalaryMonth As String
        Dim strOtherAllowance As String
        Dim strFY, strNewFY, strNewFinancialYear As String
        Dim dtCurrMonthMaxWeekDate, dtTemp, dtNextMonthMinWeekDate As Date
        Me.Cursor = Cursors.WaitCursor
        ' An empty selection restores the normal cursor and returns before anything is cleared or
        ' loaded; VB treats an empty Text as equal to Nothing.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then Me.Cursor = Cursors.Default : Exit Sub
        CheckDatabaseConnection()
        butImportAttendanceTemplate.Enabled = False
        butSaveAttendanceDetails.Enabled = False

        ' Everything from the previous month's load is cleared here so slabs, formulae and
        ' leave-adjustment markers do not carry over into the newly chosen month.
        dsPTSLab.Clear()
        dsPTSLab.Tables.Clear()
        adAllowanceSlab = Nothing
        dsAllowanceSlab.Clear()
        adAllowanceFormulae = Nothing
        dsAllowanceFormulae.Clear()
        strAdjustMonth = Nothing
        strMonthForCarryForward = ""
        strLeavesMonthName = ""
        strLastFyMOnth = ""
        strLastFY = ""
        strLastAdjustedLeaveMonth = ""
        strAdjustedLeaveMonth = ""
        strAdjustedLeaveFY = ""
        strLastAdjustedLeaveFY = ""

        ' For a year text ending in 2024, strFY is "2024", strNewFY is "2025" and
        ' strNewFinancialYear is "20242025"; if the last four characters are not digits,
        ' Convert.ToInt64 throws and the error handler takes over.
        strFY = Strings.Right(cboFinancialYear.Text, 4)
        strNewFY = (Convert.ToInt64(Strings.Right(cboFinancialYear.Text, 4)) + 1).ToString
        strNewFinancialYear = strFY & strNewFY

        Me.Text = "Attendence and Payment Details For :" & strName & " For Month : " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text

        intMonth = FindMonth(UCase(cboMonth.Text))
        ' Months whose list index passes the threshold (8 when intMonthRange is 2, otherwise 9)
        ' fall in the later calendar year, so their dates use the last four characters of the year
        ' text; earlier months use the first four. In every branch, "Month End" means the whole
        ' calendar month. Otherwise, MonthStartStatuas 1 runs from strMonthStart of this month to
        ' strMonthEnd of the next. Any other value runs from strMonthStart of the previous month
        ' to strMonthEnd of this one.
        If intMonthRange = 2 Then
            If (cboMonth.SelectedIndex > 8) Then
                If strMonthEnd = "Month End" Then
                    ' Month numbers are zero-padded to two digits so the labels read as
                    ' dd/MM/yyyy, the form the SQL queries later convert with style 103.
                    lblPeriodFrom.Text = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                    ' DateTime.DaysInMonth supplies the last day, so February gets 28 or 29
                    ' depending on the year taken from the year text.
                    lblPeriodTo.Text = DateTime.DaysInMonth(CInt(Strings.Right(cboFinancialYear.Text, 4)), intMonth).ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                    Else
                        ' The month before January is December of the earlier calendar year, so
                        ' the start date takes the first four characters of the year text.
                        ' Example: year "2023-2024", month number 1, strMonthStart "26" and
                        ' strMonthEnd "25" give 26/12/2023 to 25/01/2024.
                        If intMonth = 1 Then
                            lblPeriodFrom.Text = strMonthStart & "/12/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                    End If
                End If
                ' strAdjustMonth holds the upper-cased month name and its calendar year, for
                ' example "JANUARY-2024".
                strAdjustMonth = UCase(cboMonth.Text) & "-" & Strings.Right(cboFinancialYear.Text, 4)
            Else
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                    lblPeriodTo.Text = DateTime.DaysInMonth(CInt(Strings.Left(cboFinancialYear.Text, 4)), intMonth).ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        ' The month after December is January of the later calendar year, so the
                        ' end date switches to the last four characters of the year text.
                        If intMonth = 12 Then
                            lblPeriodTo.Text = strMonthEnd & "/01/" & Strings.Right(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 4 Then
                            lblPeriodFrom.Text = strMonthStart & "/03/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                    End If
                End If
                strAdjustMonth = UCase(cboMonth.Text) & "-" & Strings.Left(cboFinancialYear.Text, 4)
            End If
        Else
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                    lblPeriodTo.Text = DateTime.DaysInMonth(CInt(Strings.Right(cboFinancialYear.Text, 4)), intMonth).ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        If intMonth = 2 Then
                            lblPeriodTo.Text = strMonthEnd & "/03/" & Strings.Right(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 1 Then
                            lblPeriodFrom.Text = strMonthStart & "/12/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)
                    End If
                End If
                strAdjustMonth = UCase(cboMonth.Text) & "-" & Strings.Right(cboFinancialYear.Text, 4)
            Else
                If strMonthEnd = "Month End" Then
                    lblPeriodFrom.Text = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                    lblPeriodTo.Text = DateTime.DaysInMonth(CInt(Strings.Left(cboFinancialYear.Text, 4)), intMonth).ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        If intMonth = 12 Then
                            lblPeriodTo.Text = strMonthEnd & "/01/" & Strings.Right(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 3 Then
                            lblPeriodFrom.Text = strMonthStart & "/02/" & Strings.Left(cboFinancialYear.Text, 4)
                        Else
                            lblPeriodFrom.Text = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                        End If
                        lblPeriodTo.Text = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)
                    End If
                End If

                strAdjustMonth = UCase(cboMonth.Text) & "-" & Strings.Left(cboFinancialYear.Text, 4)
            End If
        End If
        '---Find Number Of Weeks In Payment Month
        If UCase(Strings.Left(Format(DateValue(lblPeriodFrom.Text), "ddd,dd-MMM-yyyy"), 3)) = strWeekStartFrom Then
            dtCurrMonthMaxWeekDate = DateValue(lblPeriodFrom.Text)
        Else
            ' Otherwise the date steps back by its weekday number, with Sunday counted as 7 rather
            ' than 0, and then forward by intWeekstartFrom. Example: a Tuesday start (2) with
            ' intWeekstartFrom 1 moves back one day to the Monday.
            dtCurrMonthMaxWeekDate = DateValue(lblPeriodFrom.Text).AddDays(-IIf(DateValue(lblPeriodFrom.Text).DayOfWeek = DayOfWeek.Sunday, 7, DateValue(lblPeriodFrom.Text).DayOfWeek) + intWeekstartFrom)
        End If

        dtTemp = dtCurrMonthMaxWeekDate.AddDays(7)

        ' The earlier of the week start and the period start is used, because the shift above
        ' lands after the period start when intWeekstartFrom exceeds the start's weekday number.
        ' The inclusive day count is then divided by 7 and truncated. Example: 25/12/2023 to
        ' 25/01/2024 is 32 days inclusive, giving 4 weeks.
        intNoOfWeeks = CInt(Int((DateDiff(DateInterval.Day, IIf(dtCurrMonthMaxWeekDate > DateValue(lblPeriodFrom.Text), DateValue(lblPeriodFrom.Text), dtCurrMonthMaxWeekDate), DateValue(lblPeriodTo.Text)) + 1) / 7))

        '---Set Row Count For Spread
        sprpaymentSummary_Sheet1.RowCount = 0

        ' Setting the row count to zero first discards every row left from the previous month
        ' before 50 blank rows are added.
        sprpaymentSummary_Sheet1.RowCount = 50

        ' The period end is checked only for these two license types, and only when the year text
        ' compares as a string at or after LicenseFY. A period ending on or after LicenseValidUpto
        ' stops the load with a message.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER) And cboFinancialYear.Text >= LicenseFY Then
            If IsDate(LicenseValidUpto) Then
                If DateValue(lblPeriodTo.Text) >= LicenseValidUpto Then
                    MsgBox("You can not process the salary for " & cboMonth.Text & " as your renewal due is on " & LicenseValidUpto.ToString("dd-MMM-yyyy"), MsgBoxStyle.Exclamation)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        ''Fetch Slab information 
        strSql = "Select * From [Allowance Slabs] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And SlabAlliwance Is Not Null And SlabAlliwance <> '' And  Convert(datetime,SlabDate,103) <= Convert(datetime,@PeriodTo,103) Order By SlabDate DESC,SlabAlliwance,RowNo,Branch"
        CheckDatabaseConnection()
        adAllowanceSlab = New SqlClient.SqlDataAdapter(strSql, cnTpForms)
        adAllowanceSlab.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)
        adAllowanceSlab.Fill(dsAllowanceSlab, "AllowanceSlab")

        ' The inner query finds each branch's latest FormulaDate not after the period end. The
        ' join then keeps only the formula rows carrying that date, so each branch contributes a
        ' single dated set of formulae.
        strSql = "Select  * From [Allowance Formulae List] A Right Join " & _
                                               " (Select Branch ,max(FormulaDate) as FDATE From [Allowance Formulae List]" & _
                                               " Where  DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' " & _
                                               " And Convert(datetime,FormulaDate,103)<= Convert(datetime,@PeriodTo, 103) Group By Branch)as B " & _
                                               " on A.Branch = B.Branch and A.FormulaDate=B.FDATE " & _
                                               " WHere DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' order by A.Branch"
        CheckDatabaseConnection()
        adAllowanceFormulae = New SqlClient.SqlDataAdapter(strSql, cnTpForms)
        adAllowanceFormulae.SelectCommand.Parameters.AddWithValue("@PeriodTo", lblPeriodTo.Text)


        dsAllowanceFormulae.Clear()
        adAllowanceFormulae.Fill(dsAllowanceFormulae, "AllowanceFormulae")
        ' The first Dearness Allowance row supplies dblDAPercent, with a null percentage read as
        ' 0; when no such row exists, dblDAPercent keeps whatever value it already held.
        If dsAllowanceFormulae.Tables(0).Select("Allowance='Dearness Allowance'").Length > 0 Then
            dblDAPercent = IIf(IsDBNull(dsAllowanceFormulae.Tables(0).Select("Allowance='Dearness Allowance'")(0).Item("PercentContribution")), 0, dsAllowanceFormulae.Tables(0).Select("Allowance='Dearness Allowance'")(0).Item("PercentContribution"))
        End If
        adArrears = Nothing
        dsArrears.Clear()
        ' Arrears are matched on the paid year, taken from the first four characters of the year
        ' text, and on the upper-cased month name, ordered by employee and then by the year the
        ' arrear belongs to.
        strSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                 " And ArrearPaidFY=@FY And Upper(ArrearPaidMonth)=@Month Order By EmployeeID,ArrearFY"
        CheckDatabaseConnection()
        adArrears = New SqlClient.SqlDataAdapter(strSql, cnTpForms)
        adArrears.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adArrears.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
        adArrears.Fill(dsArrears, "ArrearsDetails")

        adLeaveUtilised = Nothing
        dsLeaveUtilised.Clear()
        ' strSelectAttendanceQry supplies extra columns for the select list. Attendance rows for
        ' every year up to the current one are fetched, newest first.
        strSql = "Select A.EmployeeID,A.AY,A.MonthName,A.PresentDays," & strSelectAttendanceQry & " From [Employee Attaindence Register] A " & _
            "Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & _
            " And A.AY<=@FY Order BY AY DESC"
        CheckDatabaseConnection()
        adLeaveUtilised = New SqlClient.SqlDataAdapter(strSql, cnTpForms)
        adLeaveUtilised.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
        adLeaveUtilised.Fill(dsLeaveUtilised, "LeavesUtilised")
        ' When blnDoNotLoadEmployee is set, the handler returns once the lookup data is loaded. It
        ' does not fill the grid, re-enable the two buttons or reset the cursor.
        If blnDoNotLoadEmployee = True Then Exit Sub

        Call LoadEmployeeInfo()
        ' The row 0 cells of the loan, advance and TDS columns get notes, flagged in red,
        ' explaining what a negative amount in those columns means.
        sprpaymentSummary_Sheet1.Cells(0, intLoanColumn).Note = "If salary payable is less than Loan Installment , in that case installment will not deducted & it is indicated by negative amount.To adjust it just select the employee , Right Click & select Adjust Loan Installment Menu."
        sprpaymentSummary_Sheet1.Cells(0, intLoanColumn).NoteIndicatorColor = Color.Red

        sprpaymentSummary_Sheet1.Cells(0, intAdvanceColumn).NoteIndicatorColor = Color.Red
        sprpaymentSummary_Sheet1.Cells(0, intAdvanceColumn).Note = "If salary payable is less than Advance , in that case the advance of this month is caryy forward to next month & it is indicated by negative amount."

        sprpaymentSummary_Sheet1.Cells(0, intTDSColumn).Note = "If TDS is less than salary payable the TDS will not deducted , it will consider zero TDS for selected Month and it will automatically bifurcate in remaining months."
        sprpaymentSummary_Sheet1.Cells(0, intTDSColumn).NoteIndicatorColor = Color.Red
        ' Each column from 2 through intSalaryPayable is totalled into the last non-empty row by
        ' adding every row above it; a cell whose value is Nothing counts as 0. Example: 100 and
        ' 250 above an empty total cell give 350, which is written back as the cell's Text.
        For j = 2 To intSalaryPayable
            For l = 0 To (sprpaymentSummary_Sheet1.NonEmptyRowCount - 2)
                sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, j).Text = Convert.ToDouble(sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1, j).Value) + Convert.ToDouble(sprpaymentSummary_Sheet1.Cells(l, j).Value)
            Next
        Next
        butImportAttendanceTemplate.Enabled = True
        butSaveAttendanceDetails.Enabled = True
' Both the normal path and the error path end here: the shared SQL command and statement are set
' to Nothing, the shared reader is closed, focus moves to the attendance sheet and the cursor is
' reset.
Err_Handler:
        strSql = Nothing : sqlCmdTPForms = Nothing : sqlReaderTPForms.Close()
        sprAttaindenceReg.Focus()
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler1:
        ' LogError receives the error text and a tag naming the form and the event. Resume then
        ' sends control to the common cleanup rather than back to the failing line.
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure  - cboMonth_ClickEvent", True)
        Resume Err_Handler
    End Sub


End Class
