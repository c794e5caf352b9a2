' Builds three leave reports on the form's spread sheet, picked by matching ChildTag against menu
' item tags: a leave summary for the selected employee, a one-month leave listing for all
' employees, and a yearly summary block for every employee that LoadEmployeeList returns. The
' summaries read leave rules from dsLeaves, filled by LoadLeaves, either by employee category or
' by per-employee structure as blnUseEmployeeWiseLeaveStructure decides. They then load the
' employee's attendance register rows to derive an opening balance, twelve monthly usage cells and
' a closing balance. The year comes from frmOrganisationIndex.cboFinancialYear, and
' blnUseCalendarYearForLeaveManagement with strFYStartMonth decides which AY each month is read
' from. Shared form fields such as StrSql, strOrderBy, sqlReaderTPForms and cnTpForms are used and
' left set, and one On Error handler closes any reader and logs failures.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmMISReportNew
    Inherits Form

#Region "Employee Related Reports"

    ''' <summary>
    ''' Fills sprReport_Sheet1 for whichever leave report ChildTag selects. Each branch first drops
    ''' the existing rows, columns and header rows by setting their counts to zero and then to the
    ''' new size. It sets the panel title through ReportHeaderPanelSetting and, when a required
    ''' combo selection is missing, returns early with the default cursor restored. Nothing is
    ''' returned; the results are the sheet contents and strFinancialYear.
    ''' </summary>
    Private Sub LeaveDetails()
        ' From here on, any runtime error jumps to ProcError, which logs it and leaves through
        ' ProcExit. This includes the index error raised when a DataTable.Select finds no row and
        ' element (0) is read.
        On Error GoTo ProcError
        Dim IntColumnCntr As Integer
        Dim strColumnList As String
        Dim strMaxFY As String
        Dim strFY As String
        ' intEmpRowCounter is the next free sheet row in the yearly all-employee report.
        ' intleaveRowC is reused in different branches as a row counter, as a loop index over
        ' leave rows and as a column index.
        Dim intEmpRowCounter As Integer, intleaveRowC As Integer
        intleaveRowC = 0
        intEmpRowCounter = 0
        ' Each Case compares ChildTag with the Tag of one report menu item, so a ChildTag matching
        ' none of the three leaves the sheet untouched.
        Select Case ChildTag
            ' Single-employee summary: one row per leave type. Column 0 holds the leave name,
            ' column 1 the opening balance, columns 2 to 13 the twelve months and column 14 the
            ' closing balance.
            Case EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Tag
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 15
                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                ' The header has two rows. Row 0 holds the group captions and row 1 the month
                ' names, so captions that belong to a single column span both rows.
                sprReport_Sheet1.ColumnHeader.RowCount = 0
                sprReport_Sheet1.ColumnHeader.RowCount = 2

                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Leave Type"
                sprReport_Sheet1.ColumnHeader.Cells(0, 0).RowSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Opening Balance"
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).RowSpan = 2
                ' LoadMonthCombo(False) refills cboMonth, and its first twelve items become the
                ' month captions of columns 2 to 13 in that order. These captions are later used
                ' as MonthName filters on the attendance rows, so a caption with no equal
                ' MonthName value shows 0.00.
                LoadMonthCombo(False)
                For IntColumnCntr = 2 To 13
                    sprReport_Sheet1.ColumnHeader.Cells(1, IntColumnCntr).Text = cboMonth.Items(IntColumnCntr - 2).ToString
                Next

                ' The caption in row 0 of column 2 spans all twelve month columns.
                sprReport_Sheet1.ColumnHeader.Cells(0, 2).ColumnSpan = 12
                ' In calendar-year mode only the first four characters of the selected year are
                ' shown (2024 for a value such as 2024-25); otherwise the full combo text is used.
                If blnUseCalendarYearForLeaveManagement = True Then
                    sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Leaves Utilised In A.Y. : " & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                Else
                    sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Leaves Utilised In F.Y. : " & frmOrganisationIndex.cboFinancialYear.Text
                End If

                sprReport_Sheet1.ColumnHeader.Cells(0, 14).Text = "Balance"
                sprReport_Sheet1.ColumnHeader.Cells(0, 14).RowSpan = 2
                ' Columns(0, 14) addresses the range of columns 0 through 14, so all fifteen are
                ' sized to their preferred width here, before any data is in. Columns 1 to 14
                ' become numeric cells, so their Value can be summed later.
                sprReport_Sheet1.Columns(0, 14).Width = sprReport_Sheet1.Columns(0, 14).GetPreferredWidth()
                sprReport_Sheet1.Columns(1, 14).CellType = New NumberCellType

                ReportHeaderPanelSetting("Leave Summary Report")
                ' With no employee selected, the empty layout stays on screen and the method
                ' returns after restoring the default cursor.
                If cboEmp_Ded_Purchaser.SelectedIndex = -1 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Field 2 of the selected employee item is later matched against CategoryName in
                ' dsLeaves. Category-based rules cannot be looked up when it is blank, so the
                ' report stops here unless leave structures are kept per employee.
                If cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(2) = "" And Not blnUseEmployeeWiseLeaveStructure Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If blnUseCalendarYearForLeaveManagement = True Then
                    ' Field 1 of the selected employee item supplies the name shown in the title.
                    ReportHeaderPanelSetting("Leave Summary Report of " & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(1) & " for A.Y. " & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                Else
                    ReportHeaderPanelSetting("Leave Summary Report of " & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(1) & " for F.Y. " & frmOrganisationIndex.cboFinancialYear.Text)

                End If

                ' LoadLeaves refreshes dsLeaves. Its first table is the only source of leave rules
                ' used below, and every later Select and ToTable call reads from it.
                Call LoadLeaves()
                intleaveRowC = 0
                Dim ssql As String
                Dim dtLeaves As DataTable
                dtLeaves = New DataTable
                ' Category mode: ToTable(True, ...) returns distinct FY and PaidLeave pairs in
                ' view order, and only pairs whose FY equals the first pair's FY become rows. The
                ' set of leave types therefore follows whichever FY LoadLeaves puts first, and
                ' strFY keeps that FY as the starting strMaxFY for every row.
                If blnUseEmployeeWiseLeaveStructure = False Then
                    dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "FY", "PaidLeave")
                    If dtLeaves.Rows.Count > 0 Then
                        strMaxFY = dtLeaves.Rows(0)("FY")
                        strFY = strMaxFY
                        For IntColumnCntr = 0 To dtLeaves.Rows.Count - 1
                            If strMaxFY = dtLeaves.Rows(IntColumnCntr)("FY") Then
                                ' A row is added whenever the counter reaches the last existing
                                ' row, so a spare row stays available while filling. The RowCount
                                ' assignment after both branches trims the spare row.
                                If intleaveRowC >= sprReport_Sheet1.RowCount - 1 Then
                                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                End If
                                sprReport_Sheet1.Cells(intleaveRowC, 0).Text = dtLeaves.Rows(IntColumnCntr)("PaidLeave")
                                ' The Tag records carry-forward for this leave: 1 when
                                ' CarryForward is True on the newest dsLeaves row for this leave
                                ' whose FY is not after the selected start year, and 0 when it is
                                ' False or DBNull. The balance loop reads this Tag instead of
                                ' repeating the lookup. If no such row exists, the (0) index fails
                                ' and the handler ends the report.
                                sprReport_Sheet1.Cells(intleaveRowC, 0).Tag =
                                                      IIf(IIf(IsDBNull(dsLeaves.Tables(0).Select("PaidLeave='" & dtLeaves.Rows(IntColumnCntr)("PaidLeave") & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(0)("CarryForward")), False, (dsLeaves.Tables(0).Select("PaidLeave='" & dtLeaves.Rows(IntColumnCntr)("PaidLeave") & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(0)("CarryForward"))) = True, 1, 0)
                                ' strColumnList collects the leave names as bracketed,
                                ' comma-separated SQL column names, for example [CL],[SL]. The
                                ' attendance query then returns one column per listed leave type.
                                If strColumnList = "" Then
                                    strColumnList = "[" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "]"
                                Else
                                    strColumnList = strColumnList & ",[" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "]"
                                End If
                                intleaveRowC = intleaveRowC + 1
                            End If
                        Next
                    End If
                Else
                    ' Employee-wise mode lists every distinct PaidLeave in dsLeaves regardless of
                    ' year and sets no carry-forward Tag. Carry-forward is read later from the
                    ' employee's own structure row.
                    dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "PaidLeave")
                    For IntColumnCntr = 0 To dtLeaves.Rows.Count - 1
                        If intleaveRowC >= sprReport_Sheet1.RowCount - 1 Then
                            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        End If
                        sprReport_Sheet1.Cells(intleaveRowC, 0).Text = dtLeaves.Rows(IntColumnCntr)(0)
                        If strColumnList = "" Then
                            strColumnList = "[" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "]"
                        Else
                            strColumnList = strColumnList & ",[" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "]"
                        End If
                        intleaveRowC = intleaveRowC + 1
                    Next
                End If
                ' Trims the spare row so that RowCount equals the number of leave types; the
                ' balance loop below walks exactly these rows.
                sprReport_Sheet1.RowCount = intleaveRowC
                Dim dtaLeaveUtilisation As New SqlDataAdapter
                Dim dstLeaveUtilisation As New DataSet
                Dim dblBalance As Double
                Dim dblLeaveAdded As Double, dblLeaveUtilised As Double, dblBLeave As Double
                ' If the selected employee has no structure row effective on or before the
                ' selected year, every value cell is set to 0.00 and the method returns without
                ' querying attendance. StructureEffectiveFY is compared as text with the full year
                ' text, so ordering follows string comparison.
                If blnUseEmployeeWiseLeaveStructure = True Then
                    If dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And StructureEffectiveFY<='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length = 0 Then
                        For i = 0 To sprReport_Sheet1.RowCount - 1
                            For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                sprReport_Sheet1.Cells(i, X).Text = "0.00"
                            Next
                        Next
                        Exit Sub
                    End If
                End If
                ' Loads all attendance register rows of the selected employee for the current
                ' deductor, across every AY. Each row carries AY, MonthName and one column per
                ' leave name in strColumnList. The full history is needed because carry-forward
                ' balances sum earlier years and some month cells read the previous AY. With no
                ' leave types the column list is empty, the statement fails, and the handler logs
                ' it.
                StrSql = "Select AY,MonthName," & strColumnList & " From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And EmployeeId=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " Order BY AY DESC,MonthName"
                CheckDatabaseConnection()
                ' Fill puts the result into a table named LeaveUtilised, which every later Select
                ' and Compute reads as Tables(0).
                dtaLeaveUtilisation = New SqlDataAdapter(StrSql, cnTpForms)
                dtaLeaveUtilisation.Fill(dstLeaveUtilisation, "LeaveUtilised")
                ' Computes one leave row at a time: the opening balance in column 1, monthly usage
                ' in columns 2 onward, then the closing balance in the last column. Accumulators
                ' are reset for each row, and strMaxFY restarts from strFY because the
                ' carry-forward branches overwrite it.
                For intleaveRowC = 0 To sprReport_Sheet1.RowCount - 1
                    strMaxFY = strFY
                    dblBalance = 0
                    dblLeaveUtilised = 0
                    dblLeaveAdded = 0
                    dblBLeave = 0
                    ' Employee-wise branch: every figure comes from row 0 of the employee's
                    ' structure rows for this leave with StructureEffectiveFY not after the
                    ' selected year, sorted descending, which is the newest structure in force.
                    ' The same Select is evaluated again for each field.
                    If blnUseEmployeeWiseLeaveStructure = True Then
                        ' With no structure row for this leave, the row is zeroed and Exit For
                        ' ends the row loop, so rows below this one are not computed.
                        If dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length <= 0 Then
                            For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                            Next
                            Exit For
                        End If
                        ' BalanceLeaves seeds the opening balance and AnnuallyAllowedLeaves is the
                        ' yearly grant; DBNull in either counts as 0.
                        dblBalance = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("BalanceLeaves")), 0, dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("BalanceLeaves"))
                        dblLeaveAdded = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("AnnuallyAllowedLeaves")), 0, dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("AnnuallyAllowedLeaves"))
                        ' When CarryForward is True, the opening balance is rolled forward from
                        ' the structure's effective year to the selected year. A DBNull
                        ' CarryForward counts as False.
                        If IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("CarryForward")), False, dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("CarryForward")) = True Then
                            ' This Select was already found non-empty above, so strMaxFY becomes
                            ' the structure's StructureEffectiveFY. The fallback to the selected
                            ' year applies only when it is empty.
                            If dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length > 0 Then
                                strMaxFY = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("StructureEffectiveFY")), "", dsLeaves.Tables(0).Select("EmployeeID=" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("StructureEffectiveFY"))
                            Else
                                strMaxFY = frmOrganisationIndex.cboFinancialYear.Text
                            End If
                            Dim iny As Int64
                            ' iny is the number of years from the structure's start year to the
                            ' selected start year, taken from the first four characters of each.
                            ' Those characters must be numeric, or CInt raises an error that the
                            ' handler logs.
                            iny = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - CInt(Strings.Left(strMaxFY, 4))
                            ' The grant is added once per elapsed year, and nothing is added for a
                            ' zero or negative gap. Example: BalanceLeaves 5,
                            ' AnnuallyAllowedLeaves 12 and a gap from 2021 to 2024 give iny 3 and
                            ' 5 + 36 = 41. A gap of 1 adds 12, and a gap of 0 adds nothing.
                            dblBalance = dblBalance + IIf(iny > 1, (dblLeaveAdded * iny), (IIf(iny <= 0, 0, dblLeaveAdded)))
                            ' Leave taken between the structure year and the selected year is
                            ' subtracted only when the two differ. The filter keeps AY values from
                            ' the structure's start year up to, but not including, the selected
                            ' start year, compared as strings. Months of the selected year itself
                            ' are left to the month columns.
                            If strMaxFY <> frmOrganisationIndex.cboFinancialYear.Text Then
                                ' Columns.Contains guards the Compute call, because Compute on a
                                ' missing column raises an error. A Sum over no matching rows
                                ' returns DBNull, which counts as 0 here.
                                If dstLeaveUtilisation.Tables(0).Columns.Contains(sprReport_Sheet1.Cells(intleaveRowC, 0).Text) = True Then
                                    dblLeaveUtilised = dblLeaveUtilised + IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                                End If
                                ' A column named Encash followed by the leave name is added to the
                                ' usage in the same way, but only when the loaded table has such a
                                ' column.
                                If dstLeaveUtilisation.Tables(0).Columns.Contains("Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text) = True Then
                                    dblLeaveUtilised = dblLeaveUtilised + IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                                End If
                            End If
                            ' Continuing the example, 20 days taken in AY 2021 to 2023 turn 41
                            ' into an opening balance of 21.
                            dblBalance = dblBalance - dblLeaveUtilised
                        Else
                            ' Without carry-forward, nothing from earlier years is kept.
                            ' BalanceLeaves is used when strMaxFY equals the selected year text;
                            ' otherwise only the yearly grant is used.
                            dblBalance = IIf(strMaxFY = frmOrganisationIndex.cboFinancialYear.Text, dblBalance, dblLeaveAdded)
                        End If
                        ' The opening balance goes to column 1 before the month loop starts.
                        sprReport_Sheet1.Cells(intleaveRowC, 1).Text = dblBalance

                        ' X runs from column 2 to the last column. For each month, the first
                        ' register row whose MonthName equals the caption in header row 1 and
                        ' whose AY matches gives the column named after this leave, with DBNull
                        ' read as 0. That value is added to dblBLeave, and a month with no
                        ' register row shows 0.00. The last column's caption is blank, so it gets
                        ' a value here that the closing balance then overwrites.
                        dblBLeave = 0
                        For X = 2 To sprReport_Sheet1.ColumnCount - 1
                            ' In calendar-year mode, months before the financial-year start belong
                            ' to the previous AY. With strFYStartMonth MAR, JAN and FEB read AY
                            ' one less than the selected start year; with APR, JAN, FEB and MAR
                            ' do. For a year starting 2024 with APR, the JAN column reads AY 2023
                            ' and the APR column reads AY 2024. For any other start month the
                            ' month cells are not written and add nothing.
                            If blnUseCalendarYearForLeaveManagement = True Then
                                If strFYStartMonth = "MAR" Then
                                    If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Then
                                        If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            ' The value just written is read back from the numeric
                                            ' cell and added to the row's usage total.
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            ' A month with no attendance row shows 0.00, which
                                            ' adds nothing to the total.
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                ElseIf strFYStartMonth = "APR" Then
                                    If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "MAR" Then
                                        If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                End If
                            Else
                                ' Outside calendar-year mode, all twelve months are read from the
                                ' AY equal to the selected start year.
                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                Else
                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                End If
                            End If
                        Next
                        ' The closing balance is the opening balance minus the sum of the month
                        ' cells; for example, an opening balance of 21 with 3 days used shows 18.
                        sprReport_Sheet1.Cells(intleaveRowC, sprReport_Sheet1.ColumnCount - 1).Text = dblBalance - dblBLeave
                    Else
                        ' Category branch: ssql selects the dsLeaves rows for this leave and the
                        ' employee's category up to the selected start year. Sorted by FY
                        ' descending, row 0 is the rule in force, and its AnnualLeaves seeds the
                        ' balance. If no rule matches, the index error ends the report through the
                        ' handler.
                        ssql = "PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(2) & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"
                        dblBalance = IIf(IsDBNull(dsLeaves.Tables(0).Select(ssql, "FY DESC")(0)("AnnualLeaves")), 0, dsLeaves.Tables(0).Select(ssql, "FY DESC")(0)("AnnualLeaves"))
                        ' Carry-forward (Tag 1, set when the rows were built) walks the matching
                        ' rule rows from newest to oldest and stops at the first one whose
                        ' CarryForward is not True.
                        If sprReport_Sheet1.Cells(intleaveRowC, 0).Tag = 1 Then
                            For IntColumnCntr = 0 To dsLeaves.Tables(0).Select(ssql, "FY DESC").Length - 1
                                If IIf(IsDBNull(dsLeaves.Tables(0).Select(ssql, "FY DESC")(IntColumnCntr)("CarryForward")), False, dsLeaves.Tables(0).Select(ssql, "FY DESC")(IntColumnCntr)("CarryForward")) <> True Then
                                    Exit For
                                End If
                                Dim inty As Integer
                                ' Each carried rule adds its AnnualLeaves times the years from its
                                ' FY to the selected year, and strMaxFY tracks the oldest rule
                                ' reached. Example for a selected 2024: rules 2024 with 12 and
                                ' 2022 with 10 are carried, and 2020 is not. Starting from 12, the
                                ' 2024 rule adds 0 and the 2022 rule adds 2 × 10 = 20, giving 32;
                                ' the walk stops at 2020.
                                inty = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - CInt(Strings.Left(dsLeaves.Tables(0).Select(ssql, "FY DESC")(IntColumnCntr)("FY"), 4))
                                strMaxFY = dsLeaves.Tables(0).Select(ssql, "FY DESC")(IntColumnCntr)("FY")
                                dblBalance = dblBalance + inty * IIf(IsDBNull(dsLeaves.Tables(0).Select("PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(2) & "' And FY='" & Strings.Left(strMaxFY, 4) & "'")(0)("AnnualLeaves")), 0, dsLeaves.Tables(0).Select("PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(2) & "' And FY='" & Strings.Left(strMaxFY, 4) & "'")(0)("AnnualLeaves"))
                            Next
                            ' Leave recorded from strMaxFY up to, but not including, the selected
                            ' start year is subtracted; in the example that covers AY 2022 and
                            ' 2023. This branch sums only the leave's own column. When strMaxFY
                            ' equals the selected start year, nothing is subtracted.
                            If Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) <> strMaxFY Then
                                dblLeaveUtilised = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                            End If
                            dblBalance = dblBalance - dblLeaveUtilised
                        End If
                        ' The opening balance is written, then the month cells and closing balance
                        ' follow the same AY rules as the employee-wise branch above.
                        sprReport_Sheet1.Cells(intleaveRowC, 1).Text = dblBalance
                        dblBLeave = 0
                        For X = 2 To sprReport_Sheet1.ColumnCount - 1
                            If blnUseCalendarYearForLeaveManagement = True Then
                                If strFYStartMonth = "MAR" Then
                                    If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Then
                                        If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                ElseIf strFYStartMonth = "APR" Then
                                    If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "MAR" Then
                                        If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                End If
                            Else
                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                Else
                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                End If
                            End If
                        Next
                        sprReport_Sheet1.Cells(intleaveRowC, sprReport_Sheet1.ColumnCount - 1).Text = dblBalance - dblBLeave
                    End If

                Next
                ' strFinancialYear records which year the sheet now reflects.
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
            ' Monthly report for all employees: five fixed identity columns, one column per leave
            ' type and a final Unpaid Leaves column. It has one row per record the query returns
            ' for the month chosen in cboMonth.
            Case MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Tag
                sprReport_Sheet1.RowHeader.Visible = False
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.ColumnHeader.RowCount = 1
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 50
                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 50
                sprReport_Sheet1.Columns(0).Label = "Emp.Code"
                sprReport_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Center
                ' Each column Tag holds a query column name, kept apart from the visible Label.
                sprReport_Sheet1.Columns(0).Tag = "EmpID"
                sprReport_Sheet1.Columns(1).Label = "Emp.Name"
                sprReport_Sheet1.Columns(1).Tag = "FirstName"
                sprReport_Sheet1.Columns(2).Label = "Branch"
                sprReport_Sheet1.Columns(2).Tag = "Branch"
                ' Auto-filter is turned on for the Branch, Designation and Department columns.
                sprReport_Sheet1.Columns(2).AllowAutoFilter = True
                sprReport_Sheet1.Columns(3).Label = "Designation"
                sprReport_Sheet1.Columns(3).Tag = "Designation"
                sprReport_Sheet1.Columns(3).AllowAutoFilter = True
                sprReport_Sheet1.Columns(4).Label = "Department"
                sprReport_Sheet1.Columns(4).Tag = "Department"
                sprReport_Sheet1.Columns(4).AllowAutoFilter = True

                Dim intColCount As Integer
                intColCount = 5
                Call LoadLeaves()

                Dim strLeaveFY As String
                ' strLeaveColumns starts with the unpaid column and gains B.[name] for each leave
                ' column added. The result is the select list taken from the register table
                ' aliased B.
                Dim strLeaveColumns As String = "B.Unpaidleaves"
                Dim strPrevLeave As String
                ' Category mode walks the dsLeaves rows in stored order and stops at the first row
                ' whose FY differs from the first row's FY. It adds a column whenever PaidLeave
                ' differs from the previous row's value. Only consecutive repeats are skipped, so
                ' the row order from LoadLeaves decides whether a leave type appears once.
                If blnUseEmployeeWiseLeaveStructure = False Then
                    If dsLeaves.Tables(0).Rows.Count > 0 Then
                        strLeaveFY = dsLeaves.Tables(0).Rows(0)("FY")
                        ' Starting from -1 makes the first comparison differ, so the first leave
                        ' gets a column unless a leave is itself named -1.
                        strPrevLeave = "-1"
                        For IntColumnCntr = 0 To dsLeaves.Tables(0).Rows.Count - 1
                            If strLeaveFY <> dsLeaves.Tables(0).Rows(IntColumnCntr)("FY") Then
                                Exit For
                            End If
                            If strPrevLeave <> dsLeaves.Tables(0).Rows(IntColumnCntr)("PaidLeave") Then
                                ' Columns grow one at a time, the same way rows do, keeping a
                                ' spare column. The assignment after the Unpaid Leaves column
                                ' trims the count.
                                If intColCount >= sprReport_Sheet1.ColumnCount - 1 Then
                                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                                End If
                                sprReport_Sheet1.Columns(intColCount).Label = dsLeaves.Tables(0).Rows(IntColumnCntr)("PaidLeave")
                                strLeaveColumns = strLeaveColumns & ",B.[" & sprReport_Sheet1.Columns(intColCount).Label & "]"
                                sprReport_Sheet1.Columns(intColCount).Width = sprReport_Sheet1.Columns(intColCount).GetPreferredWidth()
                                sprReport_Sheet1.Columns(intColCount).Tag = "[" & sprReport_Sheet1.Columns(intColCount).Label & "]"
                                strPrevLeave = dsLeaves.Tables(0).Rows(IntColumnCntr)("PaidLeave")
                                intColCount = intColCount + 1
                            End If
                        Next
                    End If
                Else
                    ' Employee-wise mode takes the distinct PaidLeave names across all years.
                    Dim dtLeaves As New DataTable
                    dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "PaidLeave")
                    For IntColumnCntr = 0 To dtLeaves.Rows.Count - 1
                        If intColCount >= sprReport_Sheet1.ColumnCount - 1 Then
                            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                        End If
                        sprReport_Sheet1.Columns(intColCount).Label = dtLeaves.Rows(IntColumnCntr)(0)
                        strLeaveColumns = strLeaveColumns & ",B.[" & sprReport_Sheet1.Columns(intColCount).Label & "]"
                        sprReport_Sheet1.Columns(intColCount).Width = sprReport_Sheet1.Columns(intColCount).GetPreferredWidth()
                        sprReport_Sheet1.Columns(intColCount).Tag = "[" & sprReport_Sheet1.Columns(intColCount).Label & "]"
                        strPrevLeave = sprReport_Sheet1.Columns(intColCount).Label
                        intColCount = intColCount + 1
                    Next

                End If
                ' The Unpaid Leaves column goes after the last leave column, and ColumnCount is
                ' set to end there. The last column is therefore Unpaid Leaves, and columns 5 to
                ' ColumnCount - 2 are the leave columns read back below.
                If intColCount >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If

                sprReport_Sheet1.Columns(intColCount).Label = "Unpaid Leaves"
                sprReport_Sheet1.Columns(intColCount).Width = sprReport_Sheet1.Columns(intColCount).GetPreferredWidth()
                sprReport_Sheet1.Columns(intColCount).Tag = "Unpaidleaves"
                sprReport_Sheet1.ColumnCount = intColCount + 1
                ReportHeaderPanelSetting("Monthly Leave Summary Report")

                ' With no month selected, the title stays generic and no query runs.
                If cboMonth.SelectedIndex = -1 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If blnUseCalendarYearForLeaveManagement = True Then
                    ReportHeaderPanelSetting("Monthly Leave Summary Report - " & cboMonth.Text & " of A.Y." & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                Else
                    ReportHeaderPanelSetting("Monthly Leave Summary Report - " & cboMonth.Text & " of F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
                End If

                ' Chooses the AY of the register rows. In calendar-year mode, months before the
                ' start month (JAN and FEB for MAR; JAN, FEB and MAR for APR) come from the
                ' previous year; for example, JAN with a selected year starting 2024 reads AY
                ' 2023. Each employee is joined to their register row by EmployeeId and
                ' DeductorId, and the month goes in through @MonthName.
                If blnUseCalendarYearForLeaveManagement = True Then
                    If strFYStartMonth = "MAR" Then
                        If Trim(UCase(cboMonth.Text)) = "JAN" Or Trim(UCase(cboMonth.Text)) = "FEB" Then
                            StrSql = "Select A.EmpID, A.FirstName,A.MiddleName,A.LastName,A.Designation,A.Department,A.ERUA,A.Branch,B.MonthName,A.SrNo," & strLeaveColumns & _
                                 " From [EmployeeInfo] A ,[Employee Attaindence Register] B Where " & _
                                 " A.EmployeeId=B.EmployeeId And  A.DeductorId=B.DeductorId And A.DeductorId =" & intDeductorId.ToString & _
                                 " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                 " And B.AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "' And B.MonthName=@MonthName"
                        Else
                            StrSql = "Select A.EmpID, A.FirstName,A.MiddleName,A.LastName,A.Designation,A.Department,A.ERUA,A.Branch,B.MonthName,A.SrNo," & strLeaveColumns & _
                                 " From [EmployeeInfo] A ,[Employee Attaindence Register] B Where " & _
                                 " A.EmployeeId=B.EmployeeId And  A.DeductorId=B.DeductorId And A.DeductorId =" & intDeductorId.ToString & _
                                 " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                 " And B.AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And B.MonthName=@MonthName"
                        End If
                    ElseIf strFYStartMonth = "APR" Then
                        If Trim(UCase(cboMonth.Text)) = "JAN" Or Trim(UCase(cboMonth.Text)) = "FEB" Or Trim(UCase(cboMonth.Text)) = "MAR" Then
                            StrSql = "Select A.EmpID, A.FirstName,A.MiddleName,A.LastName,A.Designation,A.Department,A.ERUA,A.Branch,B.MonthName,A.SrNo," & strLeaveColumns & _
                                " From [EmployeeInfo] A ,[Employee Attaindence Register] B Where " & _
                                " A.EmployeeId=B.EmployeeId And  A.DeductorId=B.DeductorId And A.DeductorId =" & intDeductorId.ToString & _
                                " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                " And B.AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "' And B.MonthName=@MonthName"
                        Else
                            StrSql = "Select A.EmpID, A.FirstName,A.MiddleName,A.LastName,A.Designation,A.Department,A.ERUA,A.Branch,B.MonthName,A.SrNo," & strLeaveColumns & _
                               " From [EmployeeInfo] A ,[Employee Attaindence Register] B Where " & _
                               " A.EmployeeId=B.EmployeeId And  A.DeductorId=B.DeductorId And A.DeductorId =" & intDeductorId.ToString & _
                               " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                               " And B.AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And B.MonthName=@MonthName"
                        End If
                    End If
                Else
                    StrSql = "Select A.EmpID, A.FirstName,A.MiddleName,A.LastName,A.Designation,A.Department,A.ERUA,A.Branch,B.MonthName,A.SrNo," & strLeaveColumns & _
                             " From [EmployeeInfo] A ,[Employee Attaindence Register] B Where " & _
                             " A.EmployeeId=B.EmployeeId And  A.DeductorId=B.DeductorId And A.DeductorId =" & intDeductorId.ToString & _
                             " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                             " And B.AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And B.MonthName=@MonthName"
                End If
                ' varRUSDA narrows employees by ERUA: Show_R keeps ERUA 1 or NULL, Show_U keeps
                ' ERUA 0, and any other value adds no filter.
                Select Case frmOrganisationIndex.varRUSDA
                    Case frmOrganisationIndex.RUSDA.Show_R
                        StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                    Case frmOrganisationIndex.RUSDA.Show_U
                        StrSql = StrSql & " And A.ERUA=0"
                End Select
                ' Users other than ADMIN, compared case-insensitively, see only employees whose
                ' Branch appears in UserBranchPermission for their upper-cased user name under
                ' this deductor. The name goes in through @UserName.
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                ' Sort columns come from the dsReportStructure rows for this parent and report
                ' that are flagged SortOn = 1, taken in SortingOrder. Rows with a blank
                ' DBColumnName are skipped. Each name is appended to strOrderBy as it stands on
                ' entry.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    For IntColumnCntr = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID =" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(IntColumnCntr)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(IntColumnCntr)("DBColumnName")) <> "" Then
                            If strOrderBy = "" Then
                                strOrderBy = "Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(IntColumnCntr)("DBColumnName")
                            Else
                                strOrderBy = strOrderBy & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(IntColumnCntr)("DBColumnName")
                            End If
                        End If
                    Next
                End If

                ' With no configured sort columns, rows are ordered by employee code when
                ' blnAlwaysSortEmployeeByCode is set, else by SrNo when blnSortEmployeeBySrNo is
                ' set, else by first name.
                If Trim(strOrderBy) <> "" Then
                    StrSql = StrSql & strOrderBy
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " Order By  A.EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " Order By A.SrNo"
                        Else
                            StrSql = StrSql & " Order By A.FirstName"
                        End If
                    End If
                End If

                CheckDatabaseConnection()

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' A CommandTimeout of 0 lets the query run without a time limit. @UserName is
                ' supplied every time, even when the statement has no branch filter.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.AddWithValue("@MonthName", cboMonth.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                ' IntColumnCntr is reused as the sheet row index, one row per reader record, and
                ' the sheet grows the same way as before. The fifty rows allocated up front are
                ' not trimmed afterwards.
                If sqlReaderTPForms.HasRows Then
                    IntColumnCntr = 0
                    While sqlReaderTPForms.Read
                        If IntColumnCntr >= sprReport_Sheet1.RowCount - 1 Then
                            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        End If

                        sprReport_Sheet1.Cells(IntColumnCntr, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")), "", sqlReaderTPForms.Item("EmpID"))
                        ' The name joins first, middle and last name with single spaces, treating
                        ' NULL parts as empty, then is trimmed and passed through
                        ' StanderdizeCapitalisation.
                        strName = IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")), "", sqlReaderTPForms.Item("FirstName"))
                        strName = strName & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")), "", sqlReaderTPForms.Item("MiddleName"))
                        strName = strName & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("LastName")), "", sqlReaderTPForms.Item("LastName"))
                        sprReport_Sheet1.Cells(IntColumnCntr, 1).Text = StanderdizeCapitalisation(Trim(strName))
                        sprReport_Sheet1.Cells(IntColumnCntr, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch")), "", sqlReaderTPForms.Item("Branch"))
                        sprReport_Sheet1.Cells(IntColumnCntr, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Designation")), "", sqlReaderTPForms.Item("Designation"))
                        sprReport_Sheet1.Cells(IntColumnCntr, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Department")), "", sqlReaderTPForms.Item("Department"))

                        ' Leave columns are read back by their Label. The Label equals the leave
                        ' name used in B.[name], so each reader column lines up with its sheet
                        ' column; NULL shows as 0.
                        For intleaveRowC = 5 To sprReport_Sheet1.ColumnCount - 2
                            strLeaveColumns = sprReport_Sheet1.Columns(intleaveRowC).Label
                            sprReport_Sheet1.Cells(IntColumnCntr, intleaveRowC).Text = IIf(IsDBNull(sqlReaderTPForms.Item(strLeaveColumns)), 0, sqlReaderTPForms.Item(strLeaveColumns))
                        Next
                        ' The last column is read from Unpaidleaves, which leads the select list.
                        sprReport_Sheet1.Cells(IntColumnCntr, sprReport_Sheet1.ColumnCount - 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Unpaidleaves")), 0, sqlReaderTPForms.Item("Unpaidleaves"))
                        IntColumnCntr = IntColumnCntr + 1
                    End While

                End If
                ' Only the five identity columns are auto-sized here, after data is in, so their
                ' widths fit the content. The leave columns were sized from their captions.
                sprReport_Sheet1.Columns(0).Width = sprReport_Sheet1.Columns(0).GetPreferredWidth()
                sprReport_Sheet1.Columns(1).Width = sprReport_Sheet1.Columns(1).GetPreferredWidth()
                sprReport_Sheet1.Columns(2).Width = sprReport_Sheet1.Columns(2).GetPreferredWidth()
                sprReport_Sheet1.Columns(3).Width = sprReport_Sheet1.Columns(3).GetPreferredWidth()
                sprReport_Sheet1.Columns(4).Width = sprReport_Sheet1.Columns(4).GetPreferredWidth()
                ' The reader is closed before CustomizeReportStructure runs; ProcExit closes it
                ' again on the way out.
                sqlReaderTPForms.Close()


                ' Among the three reports, only the monthly one calls CustomizeReportStructure.
                CustomizeReportStructure()

            ' Yearly report for all employees: the same fifteen-column layout as the
            ' single-employee summary. Each employee gets a coloured title row followed by that
            ' employee's leave rows.
            Case YearlyLeaveSummaryReportToolStripMenuItem1.Tag
                sprReport_Sheet1.ColumnHeader.RowCount = 0
                sprReport_Sheet1.ColumnHeader.RowCount = 2
                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10

                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 15

                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False

                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Leave Type"
                sprReport_Sheet1.ColumnHeader.Cells(0, 0).RowSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Opening Balance"
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).RowSpan = 2
                LoadMonthCombo(False)
                For IntColumnCntr = 2 To 13
                    sprReport_Sheet1.ColumnHeader.Cells(1, IntColumnCntr).Text = cboMonth.Items(IntColumnCntr - 2).ToString
                Next

                sprReport_Sheet1.ColumnHeader.Cells(0, 2).ColumnSpan = 12
                If blnUseCalendarYearForLeaveManagement = True Then
                    sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = " Yearly Leaves Utilised In A.Y. : " & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                    ReportHeaderPanelSetting("Leave Summary Report of A.Y. : " & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                Else
                    sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = " Yearly Leaves Utilised In F.Y. : " & frmOrganisationIndex.cboFinancialYear.Text
                    ReportHeaderPanelSetting("Leave Summary Report of F.Y. : " & frmOrganisationIndex.cboFinancialYear.Text)
                End If

                sprReport_Sheet1.ColumnHeader.Cells(0, 14).Text = "Balance"
                sprReport_Sheet1.ColumnHeader.Cells(0, 14).RowSpan = 2
                sprReport_Sheet1.Columns(0, 14).Width = sprReport_Sheet1.Columns(0, 14).GetPreferredWidth()
                sprReport_Sheet1.Columns(1, 14).CellType = New NumberCellType

                Call LoadLeaves()
                ' LoadEmployeeList fills dtEmp. Field 0 of each row is used as the EmployeeId,
                ' field 1 as the title text and field 2 as the category matched against
                ' CategoryName.
                Call LoadEmployeeList()
                intEmpRowCounter = 0
                intleaveRowC = 0
                Dim intInitialRowCounter As Integer
                intInitialRowCounter = 0
                ' intEmpRowCounter is the next free row across all employees, and
                ' intInitialRowCounter marks the current employee's first leave row. Each
                ' employee's block is therefore rows intInitialRowCounter to intEmpRowCounter - 1.
                For intColumnCntr = 0 To dtEmp.Rows.Count - 1
                    Dim dtLeaves As New DataTable
                    Dim strEmpColumnList As String
                    strEmpColumnList = ""
                    If intEmpRowCounter >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    intleaveRowC = 0
                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text = dtEmp.Rows(intColumnCntr)(1).ToString
                    ' The title row spans all columns so the employee's name reads as a section
                    ' heading.
                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).ForeColor = Color.MidnightBlue
                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).BackColor = Color.WhiteSmoke
                    intEmpRowCounter = intEmpRowCounter + 1
                    intInitialRowCounter = intEmpRowCounter
                    ' The leave rows and bracketed column list are rebuilt for each employee,
                    ' using the same category and employee-wise rules and the same carry-forward
                    ' Tag as the single-employee report. strEmpColumnList starts empty for each
                    ' employee.
                    If blnUseEmployeeWiseLeaveStructure = False Then
                        dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "FY", "PaidLeave")
                        If dtLeaves.Rows.Count > 0 Then
                            strMaxFY = dtLeaves.Rows(0)("FY")
                            strFY = strMaxFY
                            For intleaveRowC = 0 To dtLeaves.Rows.Count - 1
                                If strMaxFY = dtLeaves.Rows(intleaveRowC)("FY") Then
                                    If intEmpRowCounter >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text = IIf(IsDBNull(dtLeaves.Rows(intleaveRowC)("PaidLeave")), "", dtLeaves.Rows(intleaveRowC)("PaidLeave"))
                                    sprReport_Sheet1.Cells(intEmpRowCounter, 0).Tag =
                                          IIf(IIf(IsDBNull(dsLeaves.Tables(0).Select("PaidLeave='" & dtLeaves.Rows(intleaveRowC)("PaidLeave") & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(0)("CarryForward")), False, (dsLeaves.Tables(0).Select("PaidLeave='" & dtLeaves.Rows(intleaveRowC)("PaidLeave") & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(0)("CarryForward"))) = True, 1, 0)
                                    If strEmpColumnList = "" Then

                                        strEmpColumnList = "[" & sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text & "]"
                                    Else
                                        strEmpColumnList = strEmpColumnList & ",[" & sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text & "]"

                                    End If
                                    intEmpRowCounter = intEmpRowCounter + 1
                                End If

                            Next
                        End If
                    Else
                        dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "PaidLeave")
                        For intleaveRowC = 0 To dtLeaves.Rows.Count - 1
                            If intEmpRowCounter >= sprReport_Sheet1.RowCount - 1 Then
                                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            End If
                            sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text = IIf(IsDBNull(dtLeaves.Rows(intleaveRowC)(0)), "", dtLeaves.Rows(intleaveRowC)(0))
                            If strEmpColumnList = "" Then
                                strEmpColumnList = "[" & sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text & "]"
                            Else
                                strEmpColumnList = strEmpColumnList & ",[" & sprReport_Sheet1.Cells(intEmpRowCounter, 0).Text & "]"
                            End If
                            intEmpRowCounter = intEmpRowCounter + 1
                        Next
                    End If

                    ' In category mode, an employee without a category gets a block of 0.00 values
                    ' and no query.
                    If dtEmp.Rows(intColumnCntr)(2).ToString = "" And blnUseEmployeeWiseLeaveStructure = False Then
                        For i = intInitialRowCounter To intEmpRowCounter - 1
                            For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                sprReport_Sheet1.Cells(i, X).Text = "0.00"
                            Next
                        Next
                    Else
                        Dim dtaLeaveUtilisation As New SqlDataAdapter
                        Dim dstLeaveUtilisation As New DataSet
                        Dim dblBalance As Double
                        Dim dblLeaveAdded As Double, dblLeaveUtilised As Double, dblBLeave As Double
                        If blnUseEmployeeWiseLeaveStructure = True Then
                            ' In employee-wise mode, an employee with no structure row effective
                            ' by the selected year gets a zeroed block. Continue For then moves to
                            ' the next employee instead of ending the report.
                            If dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And StructureEffectiveFY<='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length = 0 Then
                                For i = intInitialRowCounter To intEmpRowCounter - 1
                                    For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                        sprReport_Sheet1.Cells(i, X).Text = "0.00"
                                    Next
                                Next
                                Continue For
                            End If
                        End If
                        ' One attendance query runs per employee, using that employee's leave
                        ' columns. The DataSet and adapter are declared inside the loop with New,
                        ' so each employee starts with an empty LeaveUtilised table.
                        StrSql = "Select AY,MonthName," & strEmpColumnList & " From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And EmployeeId=" & dtEmp.Rows(intColumnCntr)(0).ToString & " Order BY AY DESC,MonthName"
                        CheckDatabaseConnection()
                        dtaLeaveUtilisation = New SqlDataAdapter(StrSql, cnTpForms)
                        dtaLeaveUtilisation.Fill(dstLeaveUtilisation, "LeaveUtilised")
                        ' Walks only this employee's block. The row check keeps a few spare rows
                        ' ahead of the counter while the block is filled.
                        For intleaveRowC = intInitialRowCounter To intEmpRowCounter - 1
                            If intEmpRowCounter + 3 >= sprReport_Sheet1.RowCount + 1 Then
                                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            End If
                            strMaxFY = strFY
                            dblBalance = 0
                            dblLeaveUtilised = 0
                            dblLeaveAdded = 0
                            dblBLeave = 0
                            If blnUseEmployeeWiseLeaveStructure = True Then
                                ' A missing structure row zeroes this leave row, and Exit For ends
                                ' the block, so the employee's later leave rows keep only their
                                ' names.
                                If dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length <= 0 Then
                                    For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                        sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                    Next
                                    Exit For
                                End If
                                ' The opening balance, carry-forward roll-up and usage deduction
                                ' follow the single-employee employee-wise rules, using this
                                ' employee's ID. For example, BalanceLeaves 0, a grant of 10 and
                                ' two elapsed years give 20 before usage is deducted.
                                dblBalance = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("BalanceLeaves")), 0, dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("BalanceLeaves"))
                                dblLeaveAdded = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("AnnuallyAllowedLeaves")), 0, dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("AnnuallyAllowedLeaves"))
                                If IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("CarryForward")), False, dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("CarryForward")) = True Then
                                    If dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length > 0 Then
                                        strMaxFY = IIf(IsDBNull(dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("StructureEffectiveFY")), "", dsLeaves.Tables(0).Select("EmployeeID=" & dtEmp.Rows(intColumnCntr)(0).ToString & " And PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And StructureEffectiveFY <='" & frmOrganisationIndex.cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0)("StructureEffectiveFY"))
                                    Else
                                        strMaxFY = frmOrganisationIndex.cboFinancialYear.Text
                                    End If

                                    Dim iny As Int64
                                    iny = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - CInt(Strings.Left(strMaxFY, 4))
                                    dblBalance = dblBalance + IIf(iny > 1, (dblLeaveAdded * iny), (IIf(iny <= 0, 0, dblLeaveAdded)))
                                    If strMaxFY <> frmOrganisationIndex.cboFinancialYear.Text Then
                                        If dstLeaveUtilisation.Tables(0).Columns.Contains(sprReport_Sheet1.Cells(intleaveRowC, 0).Text) = True Then
                                            dblLeaveUtilised = dblLeaveUtilised + IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                                        End If
                                        If dstLeaveUtilisation.Tables(0).Columns.Contains("Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text) = True Then
                                            dblLeaveUtilised = dblLeaveUtilised + IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([Encash" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                                        End If
                                    End If
                                    dblBalance = dblBalance - dblLeaveUtilised
                                Else
                                    dblBalance = IIf(strMaxFY = frmOrganisationIndex.cboFinancialYear.Text, dblBalance, dblLeaveAdded)
                                End If

                                sprReport_Sheet1.Cells(intleaveRowC, 1).Text = dblBalance

                                dblBLeave = 0
                                ' The month columns use the same AY rule for each start month. The
                                ' last column's blank caption again yields a value that the
                                ' closing balance replaces.
                                For X = 2 To sprReport_Sheet1.ColumnCount - 1
                                    If blnUseCalendarYearForLeaveManagement = True Then
                                        If strFYStartMonth = "MAR" Then
                                            If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Then
                                                If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            Else
                                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            End If
                                        ElseIf strFYStartMonth = "APR" Then
                                            If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "MAR" Then
                                                If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            Else
                                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            End If
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                Next
                                ' The closing balance for this leave row of this employee.
                                sprReport_Sheet1.Cells(intleaveRowC, sprReport_Sheet1.ColumnCount - 1).Text = dblBalance - dblBLeave
                            Else
                                ' Category branch for this employee. StrSql is reused here to hold
                                ' the DataTable filter text. An employee with no matching rule
                                ' gets a zeroed row, and Exit For ends the block.
                                StrSql = "PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & dtEmp.Rows(intColumnCntr)(2).ToString & "' And FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"
                                If dsLeaves.Tables(0).Select(StrSql, "FY DESC").Length = 0 Then
                                    For X = 1 To sprReport_Sheet1.ColumnCount - 1
                                        sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                    Next
                                    Exit For
                                End If
                                dblBalance = IIf(IsDBNull(dsLeaves.Tables(0).Select(StrSql, "FY DESC")(0)("AnnualLeaves")), 0, dsLeaves.Tables(0).Select(StrSql, "FY DESC")(0)("AnnualLeaves"))
                                If sprReport_Sheet1.Cells(intleaveRowC, 0).Tag = 1 Then
                                    ' The carry-forward walk uses its own counter, intCarryCntr,
                                    ' because IntColumnCntr is the employee loop index in this
                                    ' report.
                                    For intCarryCntr As Integer = 0 To dsLeaves.Tables(0).Select(StrSql, "FY DESC").Length - 1
                                        If IIf(IsDBNull(dsLeaves.Tables(0).Select(StrSql, "FY DESC")(intCarryCntr)("CarryForward")), False, dsLeaves.Tables(0).Select(StrSql, "FY DESC")(intCarryCntr)("CarryForward")) <> True Then
                                            Exit For
                                        End If
                                        Dim inty As Integer
                                        inty = CInt(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - CInt(Strings.Left(dsLeaves.Tables(0).Select(StrSql, "FY DESC")(intCarryCntr)("FY"), 4))
                                        strMaxFY = dsLeaves.Tables(0).Select(StrSql, "FY DESC")(intCarryCntr)("FY")
                                        dblBalance = dblBalance + inty * IIf(IsDBNull(dsLeaves.Tables(0).Select("PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & dtEmp.Rows(intColumnCntr)(2).ToString & "' And FY='" & Strings.Left(strMaxFY, 4) & "'")(0)("AnnualLeaves")), 0, dsLeaves.Tables(0).Select("PaidLeave='" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "' And CategoryName='" & dtEmp.Rows(intColumnCntr)(2).ToString & "' And FY='" & Strings.Left(strMaxFY, 4) & "'")(0)("AnnualLeaves"))
                                    Next
                                    ' Usage from the oldest carried year up to the selected year
                                    ' is subtracted, summing only the leave's own column.
                                    If Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) <> strMaxFY Then
                                        dblLeaveUtilised = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")), 0, dstLeaveUtilisation.Tables(0).Compute("Sum([" & sprReport_Sheet1.Cells(intleaveRowC, 0).Text & "])", "AY>='" & Strings.Left(strMaxFY, 4) & "' And AY<'" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"))
                                    End If
                                    dblBalance = dblBalance - dblLeaveUtilised
                                End If
                                sprReport_Sheet1.Cells(intleaveRowC, 1).Text = dblBalance
                                dblBLeave = 0
                                For X = 2 To sprReport_Sheet1.ColumnCount - 1
                                    If blnUseCalendarYearForLeaveManagement = True Then
                                        If strFYStartMonth = "MAR" Then
                                            If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Then
                                                If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            Else
                                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            End If
                                        ElseIf strFYStartMonth = "APR" Then
                                            If UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "JAN" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "FEB" Or UCase(sprReport_Sheet1.ColumnHeader.Cells(1, X).Text) = "MAR" Then
                                                If (dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'").Length > 0) Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & (Val(Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)) - 1).ToString & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            Else
                                                If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                Else
                                                    sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                                    dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                                End If
                                            End If
                                        End If
                                    Else
                                        If dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length > 0 Then
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = IIf(IsDBNull(dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text)), 0, dstLeaveUtilisation.Tables(0).Select("MonthName='" & sprReport_Sheet1.ColumnHeader.Cells(1, X).Text & "' And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(0)(sprReport_Sheet1.Cells(intleaveRowC, 0).Text))
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        Else
                                            sprReport_Sheet1.Cells(intleaveRowC, X).Text = "0.00"
                                            dblBLeave = dblBLeave + Val(sprReport_Sheet1.Cells(intleaveRowC, X).Value)
                                        End If
                                    End If
                                Next
                                ' The closing balance is the opening balance minus this row's
                                ' month total.
                                sprReport_Sheet1.Cells(intleaveRowC, sprReport_Sheet1.ColumnCount - 1).Text = dblBalance - dblBLeave
                            End If
                        Next
                    End If
                Next
                ' Records the year shown, as in the single-employee report.
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
        End Select

' Each Case also ends here. The reader is closed whenever sqlReaderTPForms holds one, including a
' reader left from an earlier call.
ProcExit:
        If sqlReaderTPForms Is Nothing Then Exit Sub
        sqlReaderTPForms.Close()
        Exit Sub
' Closes any reader and logs Err.Description with a fixed context string through Errors.LogError.
' It then resumes at ProcExit, so the method ends through the normal exit path.
ProcError:
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Errors.LogError(Err.Description, "frmMISReportNew - PFAndESICDetails", True)
        Resume ProcExit
    End Sub

#End Region

End Class
