Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes the arrears grid when a revised pay scale is picked. For every row that has a
    ''' month and a year, it writes each checked head's arrears: the revised amount less the paid
    ''' payslip amount, never negative. It then fills PF in the second-to-last column and ESIC in
    ''' the last column.
    ''' </summary>
    Private Sub cboArrearsPayScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArrearsPayScale.SelectedIndexChanged
        ' Any runtime error, such as a missing employee row read through (0), jumps to the
        ' handler. The remaining rows are abandoned, and rows already written stay in the grid.
        On Error GoTo Err_Handler
        ' The wait cursor is set first, and every exit puts it back: the early return when nothing
        ' is selected, the normal finish through L1, and the error handler, which also resumes at
        ' L1.
        Me.Cursor = Cursors.WaitCursor
        ' An index of -1 means the combo has no current item, so there is no pay scale to compare
        ' against. The grid is left exactly as it is.
        If cboArrearsPayScale.SelectedIndex = -1 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Holds the Basic Pay* arrears picked up during the column walk. It is only used when the
        ' employee's basic-only PF option replaces the gross-based PF base.
        Dim dblBasicPayDiff As Double
        Dim strKeyID As String
        Dim strSalaryMonth As String
        Dim strSalaryFY As String
        ' Holds the current column's label. The label is used in three ways: as a column name in
        ' the payslip row, as a column name in the pay-scale row, and as the SalaryDetails value
        ' in the salary structure.
        Dim i As String
        Dim intRowCount As Integer
        Dim dblActualAmnt As Double
        Dim dblPayslipAmnt As Double
        Dim dblAmount As Double
        ' This is a Double despite its prefix. It holds whichever day divisor the chosen proration
        ' uses: the helper's day count, the payslip working days, the calendar days, or 365.
        Dim intnoOfDaysInMonth As Double
        Dim dsTPForms As New System.Data.SqlClient.SqlDataAdapter
        Dim dsPaySlips As New DataSet
        ' Both gross totals are Doubles despite the lng prefix. They are reset at the start of
        ' every row, so each row's PF and ESIC use only that row's arrears.
        Dim lngGrossSalary As Double
        Dim lngGrossSalaryForESIC As Double
        ' Holds the FormulaChangedFlag list split on commas. Entries are matched exactly against
        ' column labels with Array.IndexOf, so their spelling and spacing must match the labels.
        Dim strToCalculatePF() As String
        Dim intCount As Integer
        Dim datArrears As Date
        Dim datPayScaleMonth As Date
        Dim strAccountantPosition As String
        Dim blnChecked As Boolean
        Dim blnFixedChecked As Boolean
        Dim intMonthCount As Integer
        ' Receives the DataRow array from a sorted Select. It is passed as the row set to
        ' ComupteAllowanceFromSlab.
        Dim dataview As Object
        Dim strPFAppDate As String
        Dim blnFixPFTo15000 As Boolean
        Dim blnAlwaysCalculatePFOnBasicOnly As Boolean
        ' A Long, so the PFAmountConsidered value read into it is converted to a whole number
        ' before it is compared with 6500 and 15000.
        Dim lngPFApplicableAmount As Long
        ' Starts at 12 and is set back to 12 before each row's PF lookup. A rate read from the PF
        ' master for one row therefore cannot carry over to the next.
        Dim dblPFRate As Double = 12
        Dim strESIApplicable As String
        ' This variable is reused. It first holds the "FY:MON" parts of the pay-scale text, and
        ' later the "&" parts of each column's Tag. That is why the year and month are copied out
        ' before the row loop starts.
        Dim arr As Object
        Dim Arr1 As Object

        ' Stays False unless a 21000 slab row exists and the year and month tests below pass.
        ' False means the 15000 ceiling is used.
        Dim blnHasESIContribSlab As Boolean = False
        ' Looks for a coverage slab of 21000 for this deductor. Its WefMonth decides from which
        ' month of 2016-2017 the higher ESIC wage ceiling applies.
        strSQL = "Select WefMonth From [ESICCoverageSlab] Where DeductorID =" & intDeductorId.ToString & " And CoverageAmt = 21000"
        ' The connection is checked before every database read in this handler, because each
        ' adapter uses the shared cnTpForms.
        CheckDatabaseConnection()
        Dim dataAdapter As New System.Data.SqlClient.SqlDataAdapter(strSQL, cnTpForms)
        Dim dataSet As New DataSet
        Dim dataTable As New DataTable

        ' Fill creates the named table in a fresh DataSet, so the table read back always holds
        ' only this query's rows.
        dataAdapter.Fill(dataSet, "ESICCoverageSlab")
        dataTable = dataSet.Tables("ESICCoverageSlab")
        Dim strWEFMonth As String
        ' Only the first returned row is used. If the deductor has several 21000 rows, their order
        ' as returned by the query decides which WefMonth applies.
        If dataTable.Rows.Count > 0 Then
            ' WefMonth is compared as exact text with "OCT" through "MAR". Any other value,
            ' including an empty one from a null, leaves the flag False for 2016-2017.
            strWEFMonth = dataTable.Rows(0)("WefMonth").ToString
            ' In 2016-2017, the WefMonth and intMonthRange set the cboMonth index from which the
            ' 21000 ceiling applies. Any later year always uses it. Earlier years, or a deductor
            ' with no such slab, keep 15000.
            If cboFinancialYear.Text = "2016-2017" Then
                ' Each later WefMonth raises the threshold index by one. Under intMonthRange 2 the
                ' threshold is one lower than under 1. Example: WefMonth "NOV" with intMonthRange
                ' 1 needs index 8 or more, so index 7 stays at 15000, while with intMonthRange 2
                ' index 7 already gets 21000. Any other intMonthRange value leaves the flag False.
                Select Case strWEFMonth
                    Case "OCT"
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex >= 7 Then
                                blnHasESIContribSlab = True
                            End If
                        ElseIf intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 6 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                    Case "NOV"
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex >= 8 Then
                                blnHasESIContribSlab = True
                            End If
                        ElseIf intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 7 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                    Case "DEC"
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex >= 9 Then
                                blnHasESIContribSlab = True
                            End If
                        ElseIf intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 8 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                    Case "JAN"
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex >= 10 Then
                                blnHasESIContribSlab = True
                            End If
                        ElseIf intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 9 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                    Case "FEB"
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex >= 11 Then
                                blnHasESIContribSlab = True
                            End If
                        ElseIf intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 10 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                    ' "MAR" only has a threshold for intMonthRange 2. With intMonthRange 1, a
                    ' March WefMonth never turns the flag on in 2016-2017.
                    Case "MAR"
                        If intMonthRange = 2 Then
                            If cboMonth.SelectedIndex >= 11 Then
                                blnHasESIContribSlab = True
                            End If
                        End If
                End Select
            ElseIf cboFinancialYear.Text >= "2016-2017" Then
                blnHasESIContribSlab = True
            End If
        End If

        ' This is the ESIC wage ceiling, not a rate. Arrears gross at or below it attracts the
        ' employee contribution.
        Dim dblESICContribution As Double = 0
        ' Both ESIC blocks compare the row's ESIC gross against this value, except when the
        ' selected month is APR or the year ends before 2010.
        If blnHasESIContribSlab Then
            dblESICContribution = 21000
        Else
            dblESICContribution = 15000
        End If
        ' This check is repeated before the grid may be filled, because that step can itself use
        ' the database.
        CheckDatabaseConnection()
        ' The grid has to be populated before it is read. An empty grid is first filled by the
        ' year-range handler.
        If sprArrears_Sheet1.NonEmptyRowCount = 0 Then
            ' The year-range handler is called directly with this handler's own sender and event
            ' arguments, so it runs the same logic as when that field loses focus.
            mskArrearsToFY_LostFocus(sender, e)
        End If
        ' The pay-scale item has the form "FY:MON", for example "2016-2017:OCT". arr(0) is the
        ' year and arr(1) is the month.
        arr = Split(cboArrearsPayScale.Text, ":")
        ' The pay-scale row is keyed by employee, the first four characters of the year (the AY
        ' column) and the month name.
        strKeyID = "EmployeeId=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And AY='" & Microsoft.VisualBasic.Left(Trim(arr(0)), 4) & "' And MonthName='" & Trim(arr(1)) & "'"

        ' The year is copied now because arr is overwritten with column Tag parts inside the row
        ' loop. The fixed-allowance lookups later rely on this saved value.
        strSalaryFY = Trim(arr(0))
        ' APR to DEC belong to the first calendar year of the FY, and JAN to MAR to the second.
        ' When the month list does not start at APR, MAR also counts in the first year. Example:
        ' "2016-2017:FEB" gives 28/02/2017.
        If cboMonth.Items(0) = "APR" Then
            Select Case UCase(Trim(arr(1)))
                Case "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                    ' DateValue reads text such as "01/OCT/2016", built from the month name and
                    ' the first four characters of the year, as the first of that month.
                    datPayScaleMonth = (DateValue("01/" & Trim(CStr(arr(1))) & "/" & Microsoft.VisualBasic.Left(CStr(arr(0)), 4)))
                    ' The date is moved to the month's last day so that the "<=" comparisons on
                    ' slab dates include slabs dated within the month. DateValue parses with the
                    ' current culture, so this rebuilt d/m/yyyy text assumes day-first dates.
                    datPayScaleMonth = DateValue((System.DateTime.DaysInMonth(Year(datPayScaleMonth), Month(datPayScaleMonth))).ToString & "/" & Month(datPayScaleMonth).ToString & "/" & Year(datPayScaleMonth).ToString)
                Case Else
                    ' Every month not listed above, including MAR in this list, takes the last
                    ' four characters of the year text, which is the second calendar year.
                    ' Example: "2016-2017:MAR" gives 31/03/2017.
                    datPayScaleMonth = (DateValue("01/" & Trim(CStr(arr(1))) & "/" & Microsoft.VisualBasic.Right(CStr(arr(0)), 4)))
                    datPayScaleMonth = DateValue((System.DateTime.DaysInMonth(Year(datPayScaleMonth), Month(datPayScaleMonth))).ToString & "/" & Month(datPayScaleMonth).ToString & "/" & Year(datPayScaleMonth).ToString)
            End Select
        Else
            ' In this list MAR counts in the first calendar year, so only JAN and FEB fall to the
            ' second year. Example: "2016-2017:MAR" gives 31/03/2016.
            Select Case UCase(Trim(arr(1)))
                Case "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                    datPayScaleMonth = (DateValue("01/" & Trim(CStr(arr(1))) & "/" & Microsoft.VisualBasic.Left(CStr(arr(0)), 4)))
                    datPayScaleMonth = DateValue((System.DateTime.DaysInMonth(Year(datPayScaleMonth), Month(datPayScaleMonth))).ToString & "/" & Month(datPayScaleMonth).ToString & "/" & Year(datPayScaleMonth).ToString)
                Case Else
                    datPayScaleMonth = (DateValue("01/" & Trim(CStr(arr(1))) & "/" & Microsoft.VisualBasic.Right(CStr(arr(0)), 4)))
                    datPayScaleMonth = DateValue((System.DateTime.DaysInMonth(Year(datPayScaleMonth), Month(datPayScaleMonth))).ToString & "/" & Month(datPayScaleMonth).ToString & "/" & Year(datPayScaleMonth).ToString)
            End Select
        End If
        ' The salary structure is loaded once and kept in dsSalaryStructure for later selections.
        ' It is ordered newest year first, so (0) after a filter is the latest applicable row.
        If dsSalaryStructure.Tables.Count = 0 Then
            Dim dataAdapter1 As New System.Data.SqlClient.SqlDataAdapter
            ' The assessee number and deductor ID are inserted unquoted as numbers. Rows with a
            ' null FinancialYear are left out, so every cached row can be compared by year.
            strSQL = "Select * From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & _
                      "  And FinancialYear Is Not Null Order By FinancialYear DESC"
            CheckDatabaseConnection()
            dataAdapter1 = New System.Data.SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            ' Fill names the table "SalaryStructure". The code below reads it as Tables(0), so it
            ' must be the first table in dsSalaryStructure.
            dataAdapter1.Fill(dsSalaryStructure, "SalaryStructure")
        End If
        ' Loads every payslip of this employee up to the start year of the selected FY. Each
        ' arrears row then finds its paid month by FY and SalMonth.
        strSQL = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And FY<=@FY Order By FY,SalMonth"
        CheckDatabaseConnection()
        Dim dataAdapter3 As New System.Data.SqlClient.SqlDataAdapter(strSQL, cnTpForms)
        ' The employee ID and year are passed as string parameters rather than concatenated. The
        ' deductor assessee number is still concatenated.
        dataAdapter3.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString)
        dataAdapter3.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' dsPaySlips is new on every call, so Tables(0) in the row loop is always this
        ' MonthlySalary result.
        dataAdapter3.Fill(dsPaySlips, "MonthlySalary")
        ' VB evaluates the loop's upper bound once. The count of non-empty rows is taken before
        ' any cell in this pass is written.
        For intRowCount = 0 To sprArrears_Sheet1.NonEmptyRowCount - 1
            ' A row needs both a month (column 1) and a year (column 2). Other rows are left
            ' untouched.
            If Trim(sprArrears_Sheet1.Cells(intRowCount, 1).Text) <> "" And Trim(sprArrears_Sheet1.Cells(intRowCount, 2).Text) <> "" Then
                ' The three totals are reset for every row. lnESICFund is not declared in this
                ' handler, so without the reset an earlier row's ESIC amount could still be above
                ' zero when this row's ESIC cell is checked.
                lngGrossSalary = 0
                lngGrossSalaryForESIC = 0
                lnESICFund = 0
                ' Clears every column from 3 onward. Days, month and year stay as entered, and
                ' stale PF and ESIC values from an earlier pass are removed.
                sprArrears_Sheet1.ClearRange(intRowCount, 3, 1, sprArrears_Sheet1.ColumnCount, True)
                Dim strBranch As String
                ' The employee must exist in dsEmployee. The branch selects branch-specific
                ' allowance slabs below, and a null branch becomes "".
                strBranch = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch"))

                ' datArrears is the last day of the row's month. It is later compared with the PF
                ' applicable date and used for the calendar-day fallback in proration.
                If cboMonth.Items(0) = "APR" Then
                    Select Case UCase(sprArrears_Sheet1.Cells(intRowCount, 1).Text)
                        Case "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                            ' This uses the same first-year and second-year split as the pay-scale
                            ' month, applied to the row's own month and FY text.
                            datArrears = (DateValue("01/" & sprArrears_Sheet1.Cells(intRowCount, 1).Text & "/" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4)))
                            datArrears = DateValue((System.DateTime.DaysInMonth(Year(datArrears), Month(datArrears))).ToString & "/" & Month(datArrears).ToString & "/" & Year(datArrears).ToString)
                        Case Else
                            datArrears = (DateValue("01/" & sprArrears_Sheet1.Cells(intRowCount, 1).Text & "/" & Microsoft.VisualBasic.Right(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4)))
                            datArrears = DateValue((System.DateTime.DaysInMonth(Year(datArrears), Month(datArrears))).ToString & "/" & Month(datArrears).ToString & "/" & Year(datArrears).ToString)
                    End Select
                Else
                    Select Case UCase(sprArrears_Sheet1.Cells(intRowCount, 1).Text)
                        Case "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"
                            datArrears = (DateValue("01/" & sprArrears_Sheet1.Cells(intRowCount, 1).Text & "/" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4)))
                            datArrears = DateValue((System.DateTime.DaysInMonth(Year(datArrears), Month(datArrears))).ToString & "/" & Month(datArrears).ToString & "/" & Year(datArrears).ToString)
                        Case Else
                            datArrears = (DateValue("01/" & sprArrears_Sheet1.Cells(intRowCount, 1).Text & "/" & Microsoft.VisualBasic.Right(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4)))
                            datArrears = DateValue((System.DateTime.DaysInMonth(Year(datArrears), Month(datArrears))).ToString & "/" & Month(datArrears).ToString & "/" & Year(datArrears).ToString)
                    End Select
                End If

                ' This filter finds the paid payslip for the row. Example: month "OCT" with year
                ' "2016-2017" gives FY='2016' And SalMonth='OCT'.
                strSalaryMonth = "FY='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalMonth='" & Trim(sprArrears_Sheet1.Cells(intRowCount, 1).Text) & "'"
                ' This branch handles a month with a payslip, where arrears are computed against
                ' what was paid. The Else branch handles an unpaid month, where the paid amount is
                ' zero.
                If dsPaySlips.Tables(0).Select(strSalaryMonth).Length > 0 Then
                    ' Without the fixed-days option, the day count is always reset to the
                    ' payslip's actual working days. With it, a value the user already entered is
                    ' kept and only a blank cell is filled. A null value becomes 0.
                    If Not chkCalculateFisedDaysArrears.Checked Then
                        sprArrears_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("ActualWorkingDays")), 0, dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("ActualWorkingDays"))
                    Else
                        If Trim(sprArrears_Sheet1.Cells(intRowCount, 0).Text) = "" Then
                            sprArrears_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("ActualWorkingDays")), 0, dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("ActualWorkingDays"))
                        End If
                    End If
                    ' Without a pay-scale row for this employee, year and month, the row keeps
                    ' only its cleared cells and the day count. No head arrears, PF or ESIC are
                    ' written for it.
                    If dsPayScale.Tables(0).Select(strKeyID).Length > 0 Then
                        ' The heads listed in FormulaChangedFlag get an actual amount of zero on
                        ' the slab paths below, so their arrears come out as zero.
                        strToCalculatePF = Split(IIf(IsDBNull(dsPayScale.Tables(0).Select(strKeyID)(0).Item("FormulaChangedFlag")), "", dsPayScale.Tables(0).Select(strKeyID)(0).Item("FormulaChangedFlag")), ",")
                        ' Columns 3 to ColumnCount-3 are salary heads, and the last two are PF and
                        ' ESIC. Item n of chkAllList matches column n+3, so both must keep the
                        ' same order.
                        For intCount = 3 To sprArrears_Sheet1.ColumnCount - 3
                            ' An unchecked head is skipped entirely. Its cell stays blank after
                            ' the clear, it adds nothing to either gross, and it cannot refresh
                            ' dblBasicPayDiff.
                            If chkAllList.CheckedItems.Contains(chkAllList.Items.Item(intCount - 3)) Then
                                i = sprArrears_Sheet1.Columns(intCount).Label
                                ' If a column label has no matching column in the payslip table,
                                ' this read raises an error. The handler then stops the whole pass
                                ' at this row.
                                dblPayslipAmnt = IIf(IsDBNull(dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item(i)), 0, dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item(i))
                                ' Reading arr(1) below expects the column Tag to have at least two
                                ' "&" parts. A Tag with no "&" raises an error on that read when
                                ' the structure has no row for the head.
                                arr = Split(sprArrears_Sheet1.Columns(intCount).Tag, "&")
                                Arr1 = Split(sprArrears_Sheet1.ColumnHeader.Columns(intCount).Tag, "&")
                                ' This is the revised monthly amount for the head. A null in the
                                ' pay-scale row counts as 0, so that head's arrears are 0.
                                dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strKeyID)(0).Item(i)), 0, dsPayScale.Tables(0).Select(strKeyID)(0).Item(i))
                                ' The paid amount is kept in the cell's Tag alongside the arrears
                                ' shown in its text.
                                sprArrears_Sheet1.Cells(intRowCount, intCount).Tag = dblPayslipAmnt
                                ' Fixed status comes from the newest structure row for this head
                                ' at or before the revised scale's year. Without one, a column Tag
                                ' whose second "&" part starts with "1" marks the head as fixed.
                                If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear<='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC").Length > 0 Then
                                    blnChecked = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear <='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC")(0).Item("FixedAllowanceStatus")), False, dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear <='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC")(0).Item("FixedAllowanceStatus"))
                                Else
                                    If Microsoft.VisualBasic.Left(Trim(arr(1)), 1) = "1" Then
                                        blnChecked = True
                                    Else
                                        blnChecked = False
                                    End If
                                End If
                                ' The branches below are tried in order: fixed allowance, then a
                                ' slab without the branch filter, then a branch-specific slab, and
                                ' finally day-based proration. Only the first branch that applies
                                ' writes the cell.
                                If blnChecked Then
                                    ' For a fixed allowance, the arrears are the revised amount
                                    ' less the paid amount, floored at 0. Example: 2000 revised
                                    ' and 1500 paid gives 500, while 2500 paid gives 0. The
                                    ' fixed-days option shows the full revised amount instead.
                                    sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf(dblAmount - dblPayslipAmnt < 0, 0, dblAmount - dblPayslipAmnt)
                                    If chkCalculateFisedDaysArrears.Checked Then
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = dblAmount

                                    End If

                                ElseIf dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'").Length > 0 And (frmOrganisationIndex.cboOfficeType.Text = "Stand Alone" Or FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length = 0) Then
                                    ' A head named in FormulaChangedFlag skips the slab
                                    ' computation and gets an actual amount of 0. Its arrears cell
                                    ' is therefore written as 0.
                                    If Array.IndexOf(strToCalculatePF, i) >= 0 Then
                                        dblActualAmnt = 0
                                    Else
                                        ' Transport Allowance for deductor type index 0 takes the
                                        ' pay-scale amount directly, without going through the
                                        ' slab.
                                        If sprArrears_Sheet1.Columns(intCount).Label = "Transport Allowance" And frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                            dblActualAmnt = dblAmount
                                        Else


                                            ' SlabOnAllowance names the head whose value feeds the
                                            ' slab. The latest slab dated on or before the
                                            ' pay-scale month wins, with ties broken by RowNo.
                                            strAccountantPosition = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("SlabOnAllowance")
                                            ' The helper's result for the SlabOnAllowance head
                                            ' becomes the input value that the slab rows are then
                                            ' applied to.
                                            dblActualAmnt = ComputeArrearsSlab(strAccountantPosition, 0, intRowCount, 0)
                                            ' In this path the slab rows are passed newest first,
                                            ' in the same order used to pick SlabOnAllowance and
                                            ' MaxSlabCount.
                                            dataview = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")
                                            ' MaxSlabCount comes from the same top row. A null
                                            ' becomes 0 before it is passed to the slab
                                            ' computation.
                                            intMonthCount = IIf(IsDBNull(dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount")), 0, dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount"))

                                            ' The form-level intRow is passed here, not this
                                            ' loop's intRowCount. The other trailing arguments are
                                            ' constants.
                                            dblActualAmnt = ComupteAllowanceFromSlab(dblActualAmnt, dataview, intMonthCount, intRow, False, "", "", 0)
                                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(i) = "TRANSPORT ALLOWANCE" And dblDAPercent > 0 Then
                                                ' The DA uplift multiplies by (1 + DA percent /
                                                ' 100). Example: 1600 with 10 percent DA becomes
                                                ' 1760.
                                                dblActualAmnt = dblActualAmnt * (1 + dblDAPercent / 100)
                                            End If

                                        End If

                                    End If
                                    ' Arrears never go negative. Example: a slab result of 1760
                                    ' against 1600 paid writes 160, and against 1800 paid writes
                                    ' 0.
                                    sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf((dblActualAmnt - dblPayslipAmnt) < 0, 0, dblActualAmnt - dblPayslipAmnt)
                                ElseIf FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 And dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'").Length > 0 Then


                                    If Array.IndexOf(strToCalculatePF, i) >= 0 Then

                                        dblActualAmnt = 0
                                    Else
                                        If sprArrears_Sheet1.Columns(intCount).Label = "Transport Allowance" And frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                            dblActualAmnt = dblAmount
                                        Else

                                            ' SlabOnAllowance and MaxSlabCount are taken from the
                                            ' newest slab for this branch, with ties broken by
                                            ' RowNo.
                                            strAccountantPosition = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("SlabOnAllowance")
                                            dblActualAmnt = ComputeArrearsSlab(strAccountantPosition, 0, intRowCount, 0)

                                            intMonthCount = IIf(IsDBNull(dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount")), 0, dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount"))

                                            ' Unlike the unfiltered path, the branch path passes
                                            ' its slab rows oldest first, while the
                                            ' SlabOnAllowance and MaxSlabCount it uses still come
                                            ' from the newest row.
                                            dataview = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate ASC,RowNo ASC")
                                            dblActualAmnt = ComupteAllowanceFromSlab(dblActualAmnt, dataview, intMonthCount, intRow, False, "", "", 0)
                                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(i) = "TRANSPORT ALLOWANCE" And dblDAPercent > 0 Then
                                                dblActualAmnt = dblActualAmnt * (1 + dblDAPercent / 100)
                                            End If

                                        End If

                                    End If
                                    ' The same floor at zero applies. A branch slab result below
                                    ' the paid amount writes 0.
                                    sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf((dblActualAmnt - dblPayslipAmnt) < 0, 0, dblActualAmnt - dblPayslipAmnt)

                                Else
                                    If chkCalculateFisedDaysArrears.Checked Then
                                        ' With the fixed-days option, the revised amount is spread
                                        ' over the month's day count and scaled by the days in
                                        ' column 0, without subtracting the paid amount. Example:
                                        ' 31000 / 31 * 30 = 30000.
                                        intnoOfDaysInMonth = CalculateNoOfDaysInMonth(sprArrears_Sheet1.Cells(intRowCount, 1).Text)
                                        dblActualAmnt = dblAmount / intnoOfDaysInMonth
                                        ' The result is rounded to two decimals and is not reduced
                                        ' by the paid amount, so with the fixed-days option the
                                        ' cell shows the prorated revised amount itself.
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = Math.Round(dblActualAmnt * Val(sprArrears_Sheet1.Cells(intRowCount, 0).Text), 2)
                                    Else

                                        ' The revised amount is prorated over the payslip's
                                        ' WorkingDays. A null or zero value falls back to the
                                        ' calendar days of the arrears month. Example: 30000 /
                                        ' 30 * 28 = 28000, less 26000
                                        ' paid, leaves 2000.
                                        intnoOfDaysInMonth = IIf(IsDBNull(dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("WorkingDays")), 0, dsPaySlips.Tables(0).Select(strSalaryMonth)(0).Item("WorkingDays"))
                                        If intnoOfDaysInMonth = 0 Then
                                            intnoOfDaysInMonth = Date.DaysInMonth(Year(datArrears), Month(datArrears))
                                        End If

                                        dblActualAmnt = dblAmount / intnoOfDaysInMonth
                                        ' Rounding to two decimals happens before the paid amount
                                        ' is subtracted, so the arrears are the difference of two
                                        ' rounded figures.
                                        dblActualAmnt = Math.Round(dblActualAmnt * Val(sprArrears_Sheet1.Cells(intRowCount, 0).Text), 2)

                                        ' Unlike the fixed and slab branches, this test uses <= 0.
                                        ' A difference of exactly 0 writes 0 either way.
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf(dblActualAmnt - dblPayslipAmnt <= 0, 0, dblActualAmnt - dblPayslipAmnt)
                                    End If
                                End If
                                ' This captures the Basic Pay* arrears for the basic-only PF
                                ' option. It is read before the structure check below, which may
                                ' still zero the cell.
                                If i = "Basic Pay*" Then
                                    ' Val reads the cell text back as a number. If the cell holds
                                    ' a non-numeric string, the Basic Pay* value becomes 0.
                                    dblBasicPayDiff = Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                End If
                                ' Once any structure exists up to the row's year, a head missing
                                ' from it is zeroed and left out of both gross totals. Otherwise,
                                ' the PFApplicable and ComputeESICON flags of its latest row
                                ' decide whether it is included.
                                If dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "'", "FinancialYear DESC").Length > 0 Then
                                    ' Example: the structure has rows up to 2016, but none names
                                    ' "Conveyance". A 2016-2017 row then gets 0 in that cell, and
                                    ' the value adds nothing to either gross.
                                    If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "'", "FinancialYear DESC").Length = 0 Then
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = 0
                                    Else
                                        ' A null PFApplicable counts as False, so the head stays
                                        ' out of the PF gross.
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("PFApplicable")), False, dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("PFApplicable")) = True Then
                                            lngGrossSalary = lngGrossSalary + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                        End If
                                        ' A null ComputeESICON counts as False, so the head stays
                                        ' out of the ESIC gross.
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("ComputeESICON")), False, dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("ComputeESICON")) = True Then
                                            lngGrossSalaryForESIC = lngGrossSalaryForESIC + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                        End If
                                    End If
                                Else
                                    ' Without any structure, a column Tag whose first "&" part
                                    ' starts with "1" puts the head into the PF gross.
                                    If Microsoft.VisualBasic.Left(arr(0), 1) = "1" Then
                                        lngGrossSalary = lngGrossSalary + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                    End If
                                    If Microsoft.VisualBasic.Left(Arr1(0), 1) = "1" Then
                                        lngGrossSalaryForESIC = lngGrossSalaryForESIC + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                    End If
                                End If
                            End If
                        Next
                        ' When the form-level PF switch is off, the PF cell stays blank after the
                        ' clear.
                        If blnPerformPFComputation Then
                            ' The employee row must carry PFApplicable = 1. The later reads of
                            ' PFApplicableDate, FixPFTo15000 and the other PF fields use the same
                            ' filter.
                            If dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1").Length > 0 Then
                                Dim strStateWidePFRegDate As String
                                Dim strState As String
                                Dim intArrearsStartMonth As Integer
                                ' This resets the rate to 12 for every row before the master
                                ' lookup.
                                dblPFRate = 12
                                ' With state-wise details on, the rate comes from the PF master
                                ' row for the state of the employee's branch. Otherwise it comes
                                ' from the row whose PFState is null. A null rate falls back to
                                ' 12.
                                If blnUseStatewisePFandESICDetails Then
                                    Dim strbranchName1 As String
                                    ' Single quotes in the branch name are doubled so the name can
                                    ' sit inside the quoted BranchName filter.
                                    strbranchName1 = Replace(IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "'", "''")
                                    If BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'").Length > 0 Then
                                        strState = IIf(IsDBNull(BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'")(0).Item("State")), "", BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'")(0).Item("State"))
                                    End If
                                    ' The PF master row is matched by the State found for the
                                    ' branch. If no row matches, the rate stays 12 and no
                                    ' registration date is set here.
                                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'").Length > 0 Then
                                        strStateWidePFRegDate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFRegistrationDate")), "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFRegistrationDate"))
                                        dblPFRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFContributionRate"))

                                    End If
                                Else
                                    ' In a DataTable filter, ISNULL swaps a null PFState for the
                                    ' text 'Null Column'. This selects the master row that has no
                                    ' state.
                                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                                        strStateWidePFRegDate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFRegistrationDate")), "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFRegistrationDate"))
                                        dblPFRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate"))

                                    End If

                                End If
                                ' PF is computed only when the registration date from the PF
                                ' master parses as a date. A missing master row or a null date
                                ' leaves the PF cell blank.
                                If IsDate(strStateWidePFRegDate) Then


                                    ' A null PF applicable date becomes "", which fails IsDate, so
                                    ' no PF is written for the row.
                                    strPFAppDate = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable=1")(0).Item("PFApplicableDate")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable=1")(0).Item("PFApplicableDate"))
                                    ' These two flags are read for the employee shown in row
                                    ' intRow of sprpaymentSummary_Sheet1, not for the attendance
                                    ' register's active row. A null flag becomes 0, which is
                                    ' False.
                                    blnFixPFTo15000 = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("FixPFTo15000")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("FixPFTo15000"))
                                    blnAlwaysCalculatePFOnBasicOnly = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("AlwaysClaculatePFOnBasicOnly")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("AlwaysClaculatePFOnBasicOnly"))
                                    ' Without a valid PF applicable date, PF for the row stays
                                    ' blank even when the registration date is valid.
                                    If IsDate(strPFAppDate) Then
                                        ' The start threshold is one higher when the month list
                                        ' begins at MAR rather than APR, because the list carries
                                        ' one more leading month. If the list starts with neither,
                                        ' the value stays 0.
                                        If cboMonth.Items(0).ToString.ToUpper = "APR" Then
                                            ' The threshold only matters for the 2014-2015 test
                                            ' below. Example: an APR-first list with index 5 or
                                            ' higher takes the newer rule for 2014-2015.
                                            intArrearsStartMonth = 5
                                        ElseIf cboMonth.Items(0).ToString.ToUpper = "MAR" Then
                                            intArrearsStartMonth = 6
                                        End If
                                        ' datArrears is the last day of the arrears month. A PF
                                        ' applicable date anywhere inside that month therefore
                                        ' still counts the month.
                                        If DateValue(strPFAppDate) <= datArrears Then
                                            ' A null PFAmountConsidered becomes 0. That falls into
                                            ' the below-6500 rule, so the base is 15000 with
                                            ' FixPFTo15000 and the gross otherwise.
                                            lngPFApplicableAmount = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1")(0).Item("PFAmountConsidered")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1")(0).Item("PFAmountConsidered"))
                                            ' Financial years are compared as text. This works
                                            ' only because every value has the fixed "YYYY-YYYY"
                                            ' form, so "2015-2016" and every later year pass,
                                            ' while 2014-2015 passes only from the selected month
                                            ' index set above.
                                            If ((cboMonth.SelectedIndex >= intArrearsStartMonth) And strFinancialYear = "2014-2015") Or strFinancialYear >= "2015-2016" Then
                                                ' The PF base depends on the employee's
                                                ' PFAmountConsidered. At exactly 6500, a gross
                                                ' arrears below 15000 is used as it is. Above 15000,
                                                ' the base is capped at 15000 only when FixPFTo15000
                                                ' is set. Example: gross 18000 with the flag gives a
                                                ' base of 15000, so 1800 at a 12 percent rate.
                                                If lngPFApplicableAmount = 6500 Then
                                                    If lngGrossSalary < 15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    Else
                                                        If blnFixPFTo15000 Then
                                                            dblAmountOnWhichPFToBeCalculated = 15000
                                                        Else
                                                            dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                        End If
                                                    End If
                                                ElseIf lngPFApplicableAmount < 6500 Then
                                                    If blnFixPFTo15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = 15000
                                                    Else
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    End If
                                                ElseIf lngPFApplicableAmount > 15000 Then
                                                    dblAmountOnWhichPFToBeCalculated = 0
                                                Else
                                                    If blnFixPFTo15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = 15000
                                                    Else
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    End If

                                                End If

                                                ' The basic-only option replaces whatever base the
                                                ' slab rules chose. It uses the Basic Pay* arrears
                                                ' captured while walking the columns.
                                                If blnAlwaysCalculatePFOnBasicOnly Then
                                                    dblAmountOnWhichPFToBeCalculated = dblBasicPayDiff
                                                End If
                                                ' A zero or negative base leaves the PF cell blank,
                                                ' since it was emptied when the row was cleared.
                                                If dblAmountOnWhichPFToBeCalculated > 0 Then
                                                    ' PF goes to the second-to-last column. Math.Round
                                                    ' with no digits rounds to a whole number, with
                                                    ' midpoints going to the even neighbour. Example:
                                                    ' 1250.5 becomes 1250.
                                                    sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 2).Text = Math.Round((dblAmountOnWhichPFToBeCalculated) * (dblPFRate / 100))
                                                End If
                                            Else
                                                ' Under the older rule, a considered amount of 6500
                                                ' or more is itself the base, not the arrears gross.
                                                ' So the PF here does not depend on the arrears
                                                ' figures.
                                                If lngPFApplicableAmount >= 6500 Then
                                                    ' Example: a considered amount of 6500 at a rate of
                                                    ' 12 writes 780, whatever the arrears gross.
                                                    dblAmountOnWhichPFToBeCalculated = lngPFApplicableAmount
                                                Else
                                                    dblAmountOnWhichPFToBeCalculated = lngGrossSalary

                                                End If
                                                ' If the considered amount is under 6500 and the
                                                ' gross is zero, the cell stays blank.
                                                If dblAmountOnWhichPFToBeCalculated > 0 Then
                                                    sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 2).Text = Math.Round((dblAmountOnWhichPFToBeCalculated) * (dblPFRate / 100))
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' When the form-level ESIC switch is off, the ESIC cell stays blank after
                        ' the clear.
                        If blnPerformESICComputation Then

                            Dim strESIRegistrationDate As String
                            Dim strESIApplicableDate As String
                            ' These two have initializers, so they restart at 0 for every row
                            ' before the master lookup.
                            Dim dblEmployerContribution As Double = 0
                            Dim dblEmployeeContribution As Double = 0
                            ' ESIC needs an employee row with ESICApplicable = 1. The effective
                            ' date further down is read with the same filter.
                            If dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1").Length > 0 Then


                                If blnUseStatewisePFandESICDetails Then
                                    Dim strbranchName As String
                                    ' Quotes are doubled as in the PF lookup, so the branch name
                                    ' can be used inside a quoted filter.
                                    strbranchName = Replace(IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "'", "''")

                                    If BranchList.Tables(0).Select("BranchName='" & strbranchName & "'").Length > 0 Then
                                        ' The State of the employee's branch is looked up here and
                                        ' then used as the ESICState key.
                                        strESIApplicableDate = IIf(IsDBNull(BranchList.Tables(0).Select("BranchName='" & strbranchName & "'")(0).Item("State")), "", BranchList.Tables(0).Select("BranchName='" & strbranchName & "'")(0).Item("State"))
                                    End If
                                    ' The ESIC master row is matched on ESICState using the
                                    ' branch's State. If no row matches, the rates stay 0 and are
                                    ' then replaced by the defaults.
                                    If frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'").Length > 0 Then
                                        strESIRegistrationDate = IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICRegDate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICRegDate"))
                                        dblEmployerContribution = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployerContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployerContributionRate")))
                                        dblEmployeeContribution = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployeeContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployeeContributionRate")))

                                    End If
                                Else

                                    ' As with PF, ISNULL selects the ESIC master row whose state
                                    ' is null.
                                    If frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'").Length > 0 Then
                                        strESIRegistrationDate = IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate"))
                                        dblEmployerContribution = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")))
                                        dblEmployeeContribution = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")))

                                    End If
                                End If
                                ' Val turns a null or non-numeric rate into 0. Zero rates fall
                                ' back to 4.75 for the employer and 1.75 for the employee.
                                If dblEmployerContribution = 0 Then
                                    dblEmployerContribution = 4.75
                                End If
                                If dblEmployeeContribution = 0 Then
                                    dblEmployeeContribution = 1.75
                                End If
                                ' A missing or null registration date leaves "" or an unparsable
                                ' value, so ESIC is skipped for the row.
                                If IsDate(strESIRegistrationDate) Then

                                    ' Both the organisation's ESIC registration date and the
                                    ' employee's ESIC effective date must fall on or before
                                    ' lblPeriodTo. An unparsable date at either step skips ESIC
                                    ' for the row.
                                    If DateValue(strESIRegistrationDate) <= DateValue(lblPeriodTo.Text) Then

                                        ' A null effective date becomes "", which fails IsDate, so
                                        ' ESIC is skipped.
                                        strESIApplicable = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1")(0).Item("ESICEffectiveDate")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1")(0).Item("ESICEffectiveDate"))

                                        If IsDate(strESIApplicable) Then
                                            If DateValue(strESIApplicable) <= DateValue(lblPeriodTo.Text) Then
                                                ' The row's ESIC gross is copied into the form-level
                                                ' lnGrossSalaryForESIC before the ceiling tests,
                                                ' which read only that copy.
                                                lnGrossSalaryForESIC = lngGrossSalaryForESIC

                                                ' The ESIC wage ceiling is dblESICContribution
                                                ' (15000 or 21000) except when the selected month is
                                                ' APR or the financial year ends before 2010. In
                                                ' those cases the ceiling is 10000. A gross of zero
                                                ' or one above the ceiling gives no ESIC.
                                                If UCase(cboMonth.Text.Substring(0, 3)) <> "APR" And Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) >= "2010" Then

                                                    If lnGrossSalaryForESIC > 0 And lnGrossSalaryForESIC <= dblESICContribution Then
                                                        ' Rounding precedence: round up to the next whole
                                                        ' number, then the shared nearest-amount rounding,
                                                        ' then two decimals when only net pay is rounded,
                                                        ' then a plain whole-number round. Example: 12000 at
                                                        ' 1.75 percent is 210.
                                                        If blnAlwaysRoundESICToNextDigit Then
                                                            ' Math.Ceiling rounds any fraction up. Example:
                                                            ' 12345 at 1.75 percent is 216.0375, which becomes
                                                            ' 217.
                                                            lnESICFund = Math.Ceiling(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                        Else
                                                            If blnAlwaysRoundAllAllowances = True And blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = False Then
                                                                lnESICFund = RoundAmountToNearestAmount(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                            Else
                                                                If blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True Then
                                                                    ' With only net pay rounded, 216.0375 keeps two
                                                                    ' decimals as 216.04. The ESIC cell is still written
                                                                    ' as a whole number below.
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)), 2)
                                                                Else
                                                                    ' With no rounding option set, 216.0375 rounds to
                                                                    ' 216.
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    ' Example: with APR selected, an ESIC gross of 12000
                                                    ' is above 10000, so no ESIC is computed and the
                                                    ' cell stays blank.
                                                    If lnGrossSalaryForESIC > 0 And lnGrossSalaryForESIC <= 10000 Then
                                                        If blnAlwaysRoundESICToNextDigit Then
                                                            lnESICFund = Math.Ceiling(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                        Else
                                                            If blnAlwaysRoundAllAllowances = True And blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = False Then
                                                                lnESICFund = RoundAmountToNearestAmount(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                            Else
                                                                If blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True Then
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)), 2)
                                                                Else
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution / 100)))
                                                                End If
                                                            End If

                                                        End If
                                                    End If
                                                End If

                                            End If
                                        End If
                                        ' Because lnESICFund was reset for the row, this writes
                                        ' only a value computed in this pass.
                                        If lnESICFund > 0 Then

                                            ' The ESIC cell is always written through Math.Round,
                                            ' so a two-decimal result from the branch above is
                                            ' shown as a whole number.
                                            sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 1).Text = Math.Round(lnESICFund)

                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If

                Else
                    ' For a month without a payslip, a blank day count defaults to the calendar
                    ' days of that month, so the arrears cover the full month.
                    If Trim(sprArrears_Sheet1.Cells(intRowCount, 0).Text) = "" Then
                        ' Example: a blank day count for FEB 2016 becomes 29, because datArrears
                        ' is 29/02/2016.
                        sprArrears_Sheet1.Cells(intRowCount, 0).Text = Date.DaysInMonth(Year(datArrears), Month(datArrears))
                    End If

                    ' The same pay-scale key is used as for paid months. Without a matching row,
                    ' only the day count is written.
                    If dsPayScale.Tables(0).Select(strKeyID).Length > 0 Then
                        ' The column range and the checked-list pairing are the same as in the
                        ' paid-month branch.
                        For intCount = 3 To sprArrears_Sheet1.ColumnCount - 3
                            If chkAllList.CheckedItems.Contains(chkAllList.Items.Item(intCount - 3)) Then
                                i = sprArrears_Sheet1.Columns(intCount).Label
                                ' Nothing was paid for this month, so the arrears equal the full
                                ' revised amount.
                                dblPayslipAmnt = 0

                                arr = Split(sprArrears_Sheet1.Columns(intCount).Tag, "&")
                                ' The column header's Tag carries the ESIC flag in its first "&"
                                ' part. The column's own Tag carries the PF flag and the fixed
                                ' flag.
                                Arr1 = Split(sprArrears_Sheet1.ColumnHeader.Columns(intCount).Tag, "&")
                                ' The revised amount for the head. A null counts as 0.
                                dblAmount = IIf(IsDBNull(dsPayScale.Tables(0).Select(strKeyID)(0).Item(i)), 0, dsPayScale.Tables(0).Select(strKeyID)(0).Item(i))
                                ' The cell Tag records a paid amount of 0, matching what the
                                ' arrears are measured against.
                                sprArrears_Sheet1.Cells(intRowCount, intCount).Tag = dblPayslipAmnt
                                ' Fixed status follows the same rule as for paid months: the
                                ' newest structure row up to the revised scale's year, otherwise
                                ' the "1" flag in the column Tag.
                                If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear<='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC").Length > 0 Then
                                    blnFixedChecked = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear <='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC")(0).Item("FixedAllowanceStatus")), False, dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear <='" & Microsoft.VisualBasic.Left(strSalaryFY, 4) & "'", "FinancialYear DESC")(0).Item("FixedAllowanceStatus"))
                                Else
                                    If Microsoft.VisualBasic.Left(Trim(arr(1)), 1) = "1" Then
                                        blnFixedChecked = True
                                    Else
                                        blnFixedChecked = False
                                    End If
                                End If
                                If blnFixedChecked Then
                                    ' With nothing paid, a fixed head's arrears are its full
                                    ' revised amount. Example: 2000 revised gives 2000.
                                    sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf(dblAmount - dblPayslipAmnt < 0, 0, dblAmount - dblPayslipAmnt)
                                    If chkCalculateFisedDaysArrears.Checked Then
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = dblAmount
                                    End If
                                Else

                                    ' Unlike the paid-month path, this path does not zero heads
                                    ' listed in FormulaChangedFlag. It also does not take
                                    ' Transport Allowance directly from the pay scale; every slab
                                    ' head goes through the slab computation.
                                    If dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'").Length > 0 And (frmOrganisationIndex.cboOfficeType.Text = "Stand Alone" Or FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length = 0) Then
                                        strAccountantPosition = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("SlabOnAllowance")
                                        dblActualAmnt = ComputeArrearsSlab(strAccountantPosition, 0, intRowCount, 0)
                                        intMonthCount = IIf(IsDBNull(dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount")), 0, dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount"))
                                        ' As in the paid-month path, the unfiltered slab rows are
                                        ' passed newest first.
                                        dataview = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "'", "SlabDate DESC,RowNo ASC")
                                        dblActualAmnt = ComupteAllowanceFromSlab(dblActualAmnt, dataview, intMonthCount, intRow, False, "", "", 0)
                                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(i) = "TRANSPORT ALLOWANCE" And dblDAPercent > 0 Then
                                            dblActualAmnt = dblActualAmnt * (1 + dblDAPercent / 100)
                                        End If
                                        ' With a paid amount of 0, a positive slab result is
                                        ' written in full, and a negative one is written as 0.
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf((dblActualAmnt - dblPayslipAmnt) < 0, 0, dblActualAmnt - dblPayslipAmnt)

                                    ElseIf FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 And dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'").Length > 0 Then
                                        strAccountantPosition = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("SlabOnAllowance")
                                        dblActualAmnt = ComputeArrearsSlab(strAccountantPosition, 0, intRowCount, 0)

                                        intMonthCount = IIf(IsDBNull(dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount")), 0, dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate DESC,RowNo ASC")(0).Item("MaxSlabCount"))

                                        ' As in the paid-month path, the branch-specific slab rows
                                        ' are passed oldest first.
                                        dataview = dsAllowanceSlab.Tables(0).Select("SlabAlliwance='" & sprArrears_Sheet1.Columns(intCount).Label & "' And SlabDate<='" & datPayScaleMonth & "' And Branch='" & strBranch & "'", "SlabDate ASC,RowNo ASC")

                                        dblActualAmnt = ComupteAllowanceFromSlab(dblActualAmnt, dataview, intMonthCount, intRow, False, "", "", 0)
                                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(i) = "TRANSPORT ALLOWANCE" And dblDAPercent > 0 Then
                                            dblActualAmnt = dblActualAmnt * (1 + dblDAPercent / 100)
                                        End If
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf((dblActualAmnt - dblPayslipAmnt) < 0, 0, dblActualAmnt - dblPayslipAmnt)
                                    Else
                                        If chkCalculateFisedDaysArrears.Checked Then
                                            ' The fixed-days option prorates unpaid months the
                                            ' same way as paid ones: the amount divided by the
                                            ' helper's day count, multiplied by the days in column
                                            ' 0, and rounded to two decimals.
                                            intnoOfDaysInMonth = CalculateNoOfDaysInMonth(sprArrears_Sheet1.Cells(intRowCount, 1).Text)
                                            dblActualAmnt = dblAmount / intnoOfDaysInMonth
                                            sprArrears_Sheet1.Cells(intRowCount, intCount).Text = Math.Round(dblActualAmnt * Val(sprArrears_Sheet1.Cells(intRowCount, 0).Text), 2)
                                        Else
                                            ' An unpaid month is prorated on an annual basis of
                                            ' amount * 12 / 365 per day and rounded to a whole
                                            ' number. Example: 30000 * 12 / 365 * 31 is about
                                            ' 30575.
                                            intnoOfDaysInMonth = 365
                                            dblAmount = (dblAmount * 12) / intnoOfDaysInMonth
                                            ' The day count in column 0 multiplies the daily
                                            ' amount, and the product is rounded to a whole
                                            ' number.
                                            dblAmount = Math.Round(dblAmount * Val(sprArrears_Sheet1.Cells(intRowCount, 0).Text))
                                            ' With nothing paid, the test only catches a zero or
                                            ' negative result, for example when column 0 holds 0
                                            ' days.
                                            sprArrears_Sheet1.Cells(intRowCount, intCount).Text = IIf(dblAmount - dblPayslipAmnt <= 0, 0, dblAmount - dblPayslipAmnt)
                                        End If
                                    End If
                                End If

                                ' Structure inclusion uses the arrears row's own year, exactly as
                                ' in the paid-month branch.
                                If dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "'", "FinancialYear DESC").Length > 0 Then
                                    If dsSalaryStructure.Tables(0).Select("SalaryDetails='" & i & "' And FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "'", "FinancialYear DESC").Length = 0 Then
                                        sprArrears_Sheet1.Cells(intRowCount, intCount).Text = 0

                                    Else
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("PFApplicable")), False, dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("PFApplicable")) = True Then
                                            lngGrossSalary = lngGrossSalary + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                        End If
                                        If IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("ComputeESICON")), False, dsSalaryStructure.Tables(0).Select("FinancialYear<='" & Microsoft.VisualBasic.Left(sprArrears_Sheet1.Cells(intRowCount, 2).Text, 4) & "' And SalaryDetails='" & i & "'", "FinancialYear DESC")(0).Item("ComputeESICON")) = True Then
                                            lngGrossSalaryForESIC = lngGrossSalaryForESIC + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                        End If
                                    End If
                                Else
                                    ' Without any structure row up to that year, the same Tag
                                    ' flags decide PF and ESIC inclusion as for paid months.
                                    If Microsoft.VisualBasic.Left(arr(0), 1) = "1" Then
                                        lngGrossSalary = lngGrossSalary + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                    End If
                                    If Microsoft.VisualBasic.Left(Arr1(0), 1) = "1" Then
                                        lngGrossSalaryForESIC = lngGrossSalaryForESIC + Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                    End If

                                End If
                                ' In this branch Basic Pay* is read after the structure check, so
                                ' a head zeroed there gives a basic-only PF base of 0.
                                If i = "Basic Pay*" Then
                                    ' Val returns 0 for text that is not a number, so a zeroed or
                                    ' non-numeric cell gives a basic-only PF base of 0.
                                    dblBasicPayDiff = Val(sprArrears_Sheet1.Cells(intRowCount, intCount).Text)
                                End If
                            End If
                        Next
                        ' PF for unpaid months follows the same rules as for paid months: the
                        ' master rate, the registration date, the applicable date, the considered
                        ' amount and the basic-only option.
                        If blnPerformPFComputation Then
                            If dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1").Length > 0 Then
                                Dim strStateWidePFRegDate As String
                                Dim strState As String
                                Dim intArrearsStartMonth As Integer
                                ' The rate is reset to 12 here too, so an earlier row's master
                                ' rate cannot carry over.
                                dblPFRate = 12
                                If blnUseStatewisePFandESICDetails Then
                                    Dim strbranchName1 As String
                                    strbranchName1 = Replace(IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "'", "''")
                                    If BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'").Length > 0 Then
                                        strState = IIf(IsDBNull(BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'")(0).Item("State")), "", BranchList.Tables(0).Select("BranchName='" & strbranchName1 & "'")(0).Item("State"))
                                    End If
                                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'").Length > 0 Then
                                        strStateWidePFRegDate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFRegistrationDate")), "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFRegistrationDate"))
                                        dblPFRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & strState & "'")(0).Item("PFContributionRate"))

                                    End If
                                Else
                                    If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                                        strStateWidePFRegDate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFRegistrationDate")), "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFRegistrationDate"))
                                        dblPFRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate"))

                                    End If
                                End If
                                If IsDate(strStateWidePFRegDate) Then

                                    strPFAppDate = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable=1")(0).Item("PFApplicableDate")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable=1")(0).Item("PFApplicableDate"))
                                    blnFixPFTo15000 = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("FixPFTo15000")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("FixPFTo15000"))
                                    blnAlwaysCalculatePFOnBasicOnly = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("AlwaysClaculatePFOnBasicOnly")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & " And PFApplicable=1")(0).Item("AlwaysClaculatePFOnBasicOnly"))
                                    ' Here the considered amount is read before the applicable
                                    ' date is checked. The same null-to-0 rule applies.
                                    lngPFApplicableAmount = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1")(0).Item("PFAmountConsidered")), 0, dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And PFApplicable = 1")(0).Item("PFAmountConsidered"))
                                    If IsDate(strPFAppDate) Then
                                        If cboMonth.Items(0).ToString.ToUpper = "APR" Then
                                            intArrearsStartMonth = 5
                                        ElseIf cboMonth.Items(0).ToString.ToUpper = "MAR" Then
                                            intArrearsStartMonth = 6
                                        End If
                                        If DateValue(strPFAppDate) <= datArrears Then
                                            ' As in the paid-month path, the financial years are
                                            ' compared as fixed-format text.
                                            If ((cboMonth.SelectedIndex >= intArrearsStartMonth) And strFinancialYear = "2014-2015") Or strFinancialYear >= "2015-2016" Then
                                                If lngPFApplicableAmount = 6500 Then
                                                    If lngGrossSalary < 15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    Else
                                                        If blnFixPFTo15000 Then
                                                            dblAmountOnWhichPFToBeCalculated = 15000
                                                        Else
                                                            dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                        End If
                                                    End If
                                                ElseIf lngPFApplicableAmount < 6500 Then
                                                    If blnFixPFTo15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = 15000
                                                    Else
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    End If
                                                ElseIf lngPFApplicableAmount > 15000 Then
                                                    dblAmountOnWhichPFToBeCalculated = 0
                                                Else
                                                    If blnFixPFTo15000 Then
                                                        dblAmountOnWhichPFToBeCalculated = 15000
                                                    Else
                                                        dblAmountOnWhichPFToBeCalculated = lngGrossSalary
                                                    End If

                                                End If

                                                If blnAlwaysCalculatePFOnBasicOnly Then
                                                    dblAmountOnWhichPFToBeCalculated = dblBasicPayDiff
                                                End If
                                                If dblAmountOnWhichPFToBeCalculated > 0 Then
                                                    ' PF goes in the second-to-last column and is
                                                    ' rounded to a whole number. Example: a base of 9000
                                                    ' at a rate of 12 writes 1080.
                                                    sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 2).Text = Math.Round((dblAmountOnWhichPFToBeCalculated) * (dblPFRate / 100))
                                                End If
                                            Else
                                                If lngPFApplicableAmount >= 6500 Then
                                                    dblAmountOnWhichPFToBeCalculated = lngPFApplicableAmount
                                                Else
                                                    dblAmountOnWhichPFToBeCalculated = lngGrossSalary

                                                End If
                                                If dblAmountOnWhichPFToBeCalculated > 0 Then
                                                    sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 2).Text = Math.Round((dblAmountOnWhichPFToBeCalculated) * (dblPFRate / 100))
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' ESIC for unpaid months uses separate rate variables, each reset to 0 for
                        ' every row, with the same fallbacks and ceilings.
                        If blnPerformESICComputation Then

                            Dim strESIRegistrationDate As String
                            Dim strESIApplicableDate As String
                            Dim dblEmployerContribution1 As Double = 0
                            Dim dblEmployeeContribution1 As Double = 0
                            If dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1").Length > 0 Then


                                If blnUseStatewisePFandESICDetails Then
                                    Dim strbranchName As String
                                    strbranchName = Replace(IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & "")(0).Item("Branch")), "'", "''")

                                    If BranchList.Tables(0).Select("BranchName='" & strbranchName & "'").Length > 0 Then
                                        strESIApplicableDate = IIf(IsDBNull(BranchList.Tables(0).Select("BranchName='" & strbranchName & "'")(0).Item("State")), "", BranchList.Tables(0).Select("BranchName='" & strbranchName & "'")(0).Item("State"))
                                    End If
                                    If frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'").Length > 0 Then
                                        strESIRegistrationDate = IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICRegDate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICRegDate"))
                                        dblEmployerContribution1 = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployerContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployerContributionRate")))
                                        dblEmployeeContribution1 = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployeeContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ESICState='" & strESIApplicableDate & "'")(0).Item("ESICEmployeeContributionRate")))

                                    End If
                                Else

                                    If frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'").Length > 0 Then
                                        strESIRegistrationDate = IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICRegDate"))
                                        dblEmployerContribution1 = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployerContributionRate")))
                                        dblEmployeeContribution1 = Val(IIf(IsDBNull(frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")), "", frmOrganisationIndex.dsESICMaster.Tables(0).Select("ISNULL(ESICState,'Null Column')='Null Column'")(0).Item("ESICEmployeeContributionRate")))

                                    End If
                                End If
                                ' A zero or unreadable rate from the master falls back to 4.75
                                ' here as well.
                                If dblEmployerContribution1 = 0 Then
                                    dblEmployerContribution1 = 4.75
                                End If
                                If dblEmployeeContribution1 = 0 Then
                                    dblEmployeeContribution1 = 1.75
                                End If
                                ' As before, ESIC needs a parsable registration date on or before
                                ' the period end, and a parsable employee effective date.
                                If IsDate(strESIRegistrationDate) Then

                                    If DateValue(strESIRegistrationDate) <= DateValue(lblPeriodTo.Text) Then

                                        strESIApplicable = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1")(0).Item("ESICEffectiveDate")), "", dsEmployee.Tables(0).Select("MasterID=" & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString & " And ESICApplicable=1")(0).Item("ESICEffectiveDate"))

                                        If IsDate(strESIApplicable) Then
                                            If DateValue(strESIApplicable) <= DateValue(lblPeriodTo.Text) Then
                                                ' The local ESIC gross is copied into the form-level
                                                ' field that the ceiling tests read.
                                                lnGrossSalaryForESIC = lngGrossSalaryForESIC

                                                ' The ceiling choice depends on the form's selected
                                                ' month and financial year, not on the arrears row's
                                                ' month.
                                                If UCase(cboMonth.Text.Substring(0, 3)) <> "APR" And Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) >= "2010" Then

                                                    If lnGrossSalaryForESIC > 0 And lnGrossSalaryForESIC <= dblESICContribution Then
                                                        If blnAlwaysRoundESICToNextDigit Then
                                                            lnESICFund = Math.Ceiling(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                        Else
                                                            If blnAlwaysRoundAllAllowances = True And blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = False Then
                                                                lnESICFund = RoundAmountToNearestAmount(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                            Else
                                                                If blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True Then
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)), 2)
                                                                Else
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    If lnGrossSalaryForESIC > 0 And lnGrossSalaryForESIC <= 10000 Then
                                                        If blnAlwaysRoundESICToNextDigit Then
                                                            lnESICFund = Math.Ceiling(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                        Else
                                                            If blnAlwaysRoundAllAllowances = True And blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = False Then
                                                                lnESICFund = RoundAmountToNearestAmount(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                            Else
                                                                If blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable = True Then
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)), 2)
                                                                Else
                                                                    lnESICFund = Math.Round(Val(lnGrossSalaryForESIC * (dblEmployeeContribution1 / 100)))
                                                                End If
                                                            End If

                                                        End If
                                                    End If
                                                End If
                                                ' In this branch the write sits inside the
                                                ' effective-date check, so a row that fails that
                                                ' check writes nothing.
                                                If lnESICFund > 0 Then
                                                    sprArrears_Sheet1.Cells(intRowCount, sprArrears_Sheet1.ColumnCount - 1).Text = Math.Round(lnESICFund)
                                                End If

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' Hides the auto-calculate panel and flags the arrears as changed.
        pnlautoCalculateArrears.Visible = False
        ' blnArrearsChanged is only set after the loop runs to the end. A pass stopped by an error
        ' jumps past it to L1.
        blnArrearsChanged = True
' Both the normal finish and the error handler's Resume meet here, so the cursor reset is shared.
L1:
        Me.Cursor = Cursors.Default
        Exit Sub
' Logs the error, then resumes at L1 so the cursor is reset.
Err_Handler:
        ' The error text is logged with the form and handler name, so the log shows where the pass
        ' stopped.
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - cboArrearsPayScale_SelectedIndexChanged", True)
        ' Resume L1 clears the pending error and continues at the label. Grid cells written before
        ' the error remain as they are.
        Resume L1
    End Sub


End Class
