Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json
Imports System.Math

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the attendance rows for the chosen employer, date range and filters into
    ''' dsMonthlyAttendance, then renders them one of two ways. When chkHorizontalFormat is checked
    ''' they go into sprHorizontal, with a block of rows per employee and one column per date.
    ''' Otherwise they go into sprMonthlyRegister, with one row per employee and five columns per
    ''' date. Both layouts find a day's row by matching AttDate text against a date string already
    ''' stored on the grid, so the date columns and headers must exist before this runs. Status and
    ''' request colours are looked up in dsAttendanceCode, which must already be loaded.
    ''' </summary>
    Private Sub LoadMonthlyAttendanceRegister()
        ' intloop indexes dtEmployeeList in both layouts, and in the vertical layout it is also
        ' the grid row. intCtr is a row cursor in the horizontal layout but a column index in the
        ' vertical one.
        Dim intloop As Integer
        Dim intCtr As Integer
        ' blnDeductedHalfday starts False on each call and becomes True only when leave clubbing
        ' rewrites a cell. At the end of the horizontal layout it decides whether
        ' SaveAttendanceRegister runs.
        Dim blnDeductedHalfday As Boolean
        ' Holds the ItemArray(1) text of the attendance code row looked up last. Each colour
        ' decision reads it right after assigning it.
        Dim strForwardDeducedShortHrSt As String
        ' A DataTable filter of the form EmployeeID=n. It is reused for every Select and Compute
        ' on the loaded table and extended with And clauses for dates and codes.
        Dim strRegField As String

        ' The query and both layouts run inside one Try, so any exception stops the whole load and
        ' goes to the Catch.
        Try

            ' Finally restores the cursor on every exit path, so nothing in between needs to.
            Me.Cursor = Cursors.WaitCursor

            ' This one TextCellType instance is assigned to every formatted cell in this run.
            Dim cellType1 As New TextCellType()
            ' VerticalRight stays in effect only in the vertical layout. The horizontal branch
            ' changes it before assigning this instance to any cell, so no horizontal cell ever
            ' shows vertical text.
            cellType1.TextOrientation = FarPoint.Win.TextOrientation.VerticalRight

            ' Clears the rows of the vertical grid that currently hold content, across all
            ' columns. The horizontal sheet is reset separately, through its RowCount.
            sprMonthlyRegister_Sheet1.ClearRange(0, 0, sprMonthlyRegister_Sheet1.NonEmptyRowCount, sprMonthlyRegister_Sheet1.ColumnCount, True)

            ' The upper bound is the day after mskDateTo, compared with <, so a last-day
            ' AttendanceDate that carries a time still passes. Dates go into the SQL text as
            ' MM/dd/yyyy. Text that CDate rejects ends the load in the Catch.
            StrSql = "Select A.Branch, A.Department, A.EmpName, A.EmployeeID, A.EmpCode,  A.InTime, A.OutTime, " & _
                "A.TotalWorkinhHr, A.AttendanceStatus, A.ApproveReqCode ,  A.AttendanceCodeID, A.RequestID," & _
                "Convert(nvarchar,A.AttendanceDate,103) As AttDate,  A.ExtraWorkingHr,A.AttendanceDays," & _
                "A.SrNo,A.LateMark,A.LateMarkDeducted ,A.LateCount,A.EarlyCount,B.SrNo as EmpSrNo " & _
                " From dbo.[Daily Attendance Register]  A" & _
                " Left Join " & _
                " (Select EmployeeID,SrNo From EmployeeInfo Where DeductorID=" & intDeductorId.ToString & ")as B On A.EmployeeID=B.EmployeeID " & _
                " Where A.DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And A.AttendanceDate >= '" & Format(CDate(mskDateFrom.Text), "MM/dd/yyyy") & "' " & _
                " And A.AttendanceDate < '" & Format(CDate(mskDateTo.Text).AddDays(1), "MM/dd/yyyy") & "' " & _
                " And A.EmployeeID Is Not Null And A.EmployeeID In (Select Distinct EmployeeID From  [EmployeeInfo]" & _
                " Where DeductorID=" & intDeductorId.ToString & " "

            ' Show_R admits ERUA 1 or null, and Show_U admits only 0. Any other value adds no
            ' condition.
            Select Case My.Forms.frmOrganisationIndex.varRUSDA
                ' The ERUA condition is appended inside the EmployeeInfo subquery, so it filters
                ' which employees qualify, not the attendance rows directly.
                Case frmOrganisationIndex.RUSDA.Show_R : StrSql += " And (ERUA=1 Or ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U : StrSql += " And ERUA=0"
            End Select

            ' A SelectedIndex of 0 or -1 adds no filter. Both sides are compared in upper case,
            ' and the parameter value is upper-cased when it is added, so the match ignores case.
            If cboBranch.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Branch)=@Branch"
            If cboDepartment.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Department)=@Department"

            ' Closes the In (Select ...) subquery opened in the base text. The ERUA, branch and
            ' department conditions must all be appended before this point, or they would land
            ' outside the subquery.
            StrSql += ")"
            ' The distinct employee list is taken from the filled table, so this ORDER BY decides
            ' the order of employees in both grids. When both sort flags are set, sorting by code
            ' wins.
            If (blnAlwaysSortEmployeeByCode) Then
                StrSql += " Order By A.EmpCode,A.AttendanceDate"
            ElseIf (blnSortEmployeeBySrNo) Then
                ' The float conversion sorts SrNo numerically, so 10 follows 9 rather than 1.
                ' Employees with no EmployeeInfo match have a NULL SrNo from the left join. A SrNo
                ' that SQL Server cannot convert fails the query, and the Catch ends the load.
                StrSql += " Order By convert(float,B.SrNo),A.AttendanceDate"
            Else
                StrSql += " Order By A.Branch, A.Department, A.EmpCode, A.AttendanceDate "
            End If

            CheckDatabaseConnection()
            adMonthlyAttenadance = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' Parameters are added under the same SelectedIndex tests that added the @Branch and
            ' @Department placeholders. Changing one test without the other leaves a placeholder
            ' without a value, or a value without a placeholder.
            If cboBranch.SelectedIndex > 0 Then adMonthlyAttenadance.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            If cboDepartment.SelectedIndex > 0 Then adMonthlyAttenadance.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            ' Fill appends to an existing table, so earlier results must be cleared first or rows
            ' from the previous load would stack.
            dsMonthlyAttendance.Clear()
            ' Later code reads Tables(0), so this table must stay the first table in
            ' dsMonthlyAttendance. Clear empties the rows but keeps the table and its columns.
            adMonthlyAttenadance.Fill(dsMonthlyAttendance, "MonthlyAttendance")

            ' There is one register row or block per distinct EmployeeID.
            dtEmployeeList = dsMonthlyAttendance.Tables(0).DefaultView.ToTable(True, "EmployeeID")

            ' In horizontal mode the method leaves at the end of this block. The vertical code
            ' below then runs only when the box is unchecked.
            If chkHorizontalFormat.CheckState = CheckState.Checked Then

                ' Min, Max and Value are reset to 1 on each load, so PerformStep starts from the
                ' bottom. Once Maximum is set to the employee count, each employee advances the
                ' bar by one step.
                ProgressBarl.Minimum = 1
                ProgressBarl.Maximum = 1
                ProgressBarl.Value = 1
                ProgressBarl.Step = 1
                ' The progress group is shown and the grid disabled while filling. Both are
                ' restored after the loop, and also in the Catch.
                grpProgBar.Visible = True
                sprHorizontal.Enabled = False

                ' Declared as Object, so the Length and index reads on it below are late bound. It
                ' stays Nothing when TPHorizontal.txt is absent, and then no rows are hidden.
                Dim mstrRegField As Object = Nothing
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TPHorizontal.txt") Then
                    ' The file is read from the application's startup folder. Split on commas
                    ' gives a String array, and each entry is trimmed before it is matched.
                    mstrRegField = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\TPHorizontal.txt"), ",")
                End If

                ' The shared cell type is switched to horizontal text for this layout only. The
                ' vertical layout never runs after it, because of the Exit Sub.
                cellType1.TextOrientation = FarPoint.Win.TextOrientation.Horizontal
                ' Fifty rows are only a starting size. The growth checks below add rows one at a
                ' time as intCtr nears the end.
                sprHorizontal_Sheet1.RowCount = 0
                ' Setting RowCount to 0 and then 50 drops the previous content and formatting of
                ' the horizontal sheet.
                sprHorizontal_Sheet1.RowCount = 50

                ' intCtr is the next free row of sprHorizontal and starts at the top.
                intCtr = 0

                ProgressBarl.Maximum = dtEmployeeList.Rows.Count

                ' Each pass writes one employee's block. First come six label rows: In Time, Out
                ' Time, Working Hr(s)., Extra Working Hr(s)., Att. Status and Request. Then the
                ' block is filled one date column at a time.
                For intloop = 0 To dtEmployeeList.Rows.Count - 1

                    ' DoEvents lets the progress bar repaint and the form stay responsive during a
                    ' long load. The grid itself is disabled meanwhile.
                    Application.DoEvents()

                    ' The sheet grows one row at a time, so at least one row always remains past
                    ' intCtr.
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If

                    ' Every Select and Compute for this employee reuses this filter, so all
                    ' lookups in the block see the same set of rows.
                    strRegField = "EmployeeID=" & dtEmployeeList.Rows(intloop)(0).ToString & ""

                    ' Select(strRegField)(0) takes the employee's first row. Every ID in
                    ' dtEmployeeList came from this table, so at least one row exists.
                    sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                    sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString

                    Dim intCurRow As Integer

                    ' intCurRow is the first of the employee's rows. Each date column rewinds
                    ' intCtr to it.
                    intCurRow = intCtr
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "In Time"
                    ' Centres columns 3 through ColumnCount-2, a range that includes the column
                    ' receiving the row total.
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    ' Each label row is preceded by the same growth check, so writing at intCtr
                    ' never goes past RowCount.
                    intCtr += 1
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "Out Time"
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    intCtr += 1
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "Working Hr(s)."
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    intCtr += 1
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "Extra Working Hr(s)."

                    intCtr += 1
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "Att. Status"
                    ' The status total goes in column ColumnCount-2. A positive
                    ' Sum(AttendanceDays) is used as is; Sum over no rows gives DBNull, which is
                    ' treated as 0. Otherwise the total is built from counts: code 10 with
                    ' RequestID 0 counts 1, codes 12 and 13 count half with RequestID 0 and half
                    ' again with 4, 8 or 9, and code 10 with 4, 8 or 9 counts 1. Example: 20, 3
                    ' and 1 such rows give 20 + 1.5 + 1 = 21.5.
                    If IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Sum(AttendanceDays)", strRegField)) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Sum(AttendanceDays)", strRegField)) > 0 Then
                        ' IIf evaluates both of its branch arguments, so each Compute here runs
                        ' whether or not the value is DBNull. The written result is the same
                        ' either way.
                        sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.Columns.Count - 2).Text = _
                         IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Sum(AttendanceDays)", strRegField)) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Sum(AttendanceDays)", strRegField))
                    Else
                        ' The fallback starts the cell with the count of code 10 rows that have
                        ' RequestID 0. The next two statements read the cell back through Val and
                        ' add to it, so the cell text serves as the running total.
                        sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.Columns.Count - 2).Text = _
                            IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And AttendanceCodeID = 10 And RequestID =0")) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And AttendanceCodeID = 10 And RequestID =0"))
                        ' Halving a count and rounding to two places keeps half days exact. For
                        ' example, a count of 3 adds 1.5.
                        sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.ColumnCount - 2).Text = _
                         Val(sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.Columns.Count - 2).Text) + _
                         Math.Round((Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0")) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And RequestID=0"))) / 2), 2)

                        sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.ColumnCount - 2).Text = _
                             Val(sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.Columns.Count - 2).Text) + _
                             Math.Round((Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And (RequestID=4 or RequestID=8 or RequestID=9 )")) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID =12 Or AttendanceCodeID = 13) And (RequestID=4 or RequestID=8 or RequestID=9 )"))) / 2), 2)

                        ' Codes other than 10, 12 and 13, and RequestID values other than 0, 4, 8
                        ' and 9, add nothing to the fallback total.
                        sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.ColumnCount - 2).Text = _
                         Val(sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.Columns.Count - 2).Text) + _
                         Math.Round(Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID =10) And (RequestID=4 or RequestID=8 or RequestID=9 )")) = True, 0, dsMonthlyAttendance.Tables(0).Compute("Count(AttendanceCodeID)", strRegField & " And (AttendanceCodeID = 10) And (RequestID=4 or RequestID=8 or RequestID=9 )"))), 2)
                    End If

                    intCtr += 1
                    If intCtr >= sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If
                    sprHorizontal_Sheet1.Cells(intCtr, 3, intCtr, sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    sprHorizontal_Sheet1.Cells(intCtr, 2).Text = "Request (if any)."

                    ' TPHorizontal.txt lists row offsets 0 to 5 separated by commas, in the order
                    ' In, Out, Working, Extra, Status, Request. These rows are hidden for every
                    ' employee. Entries that are blank or outside 0 to 5 match no case and are
                    ' ignored.
                    If Not IsNothing(mstrRegField) Then
                        ' VB Split returns at least one element, even for an empty file. An empty
                        ' file therefore yields one blank entry, which matches no case.
                        If mstrRegField.Length > 0 Then
                            Dim i As Integer
                            For i = 0 To mstrRegField.Length - 1
                                Select Case Trim(mstrRegField(i))
                                    ' Hidden rows are offsets from intCurRow, so the same label
                                    ' rows are hidden in every employee's block. A number repeated
                                    ' in the file just hides the same row again.
                                    Case "0" : sprHorizontal_Sheet1.Rows(intCurRow).Visible = False
                                    Case "1" : sprHorizontal_Sheet1.Rows(intCurRow + 1).Visible = False
                                    Case "2" : sprHorizontal_Sheet1.Rows(intCurRow + 2).Visible = False
                                    Case "3" : sprHorizontal_Sheet1.Rows(intCurRow + 3).Visible = False
                                    Case "4" : sprHorizontal_Sheet1.Rows(intCurRow + 4).Visible = False
                                    Case "5" : sprHorizontal_Sheet1.Rows(intCurRow + 5).Visible = False
                                End Select
                            Next
                        End If
                    End If

                    If LicenseTPCRN = "1548951908" Or _
                        LicenseTPCRN = "1512381907" Or _
                        LicenseUserId = "contact@vendor.example" Then
                        intCtr += 1
                    End If

                    ' Both totals restart at zero for each employee. They accumulate across the
                    ' date columns, and the running value is rewritten into the total column on
                    ' every matching day.
                    Dim dblTotalWorkingHr As Double
                    Dim dblTotalExtraWorkingHr As Double
                    dblTotalWorkingHr = 0
                    dblTotalExtraWorkingHr = 0

                    Dim intColumnCounter As Integer
                    ' Columns are filled left to right, and the clubbing rule below reads the
                    ' statuses already written in earlier columns. That includes cells it rewrote
                    ' itself, so reversing the order changes the result.
                    For intColumnCounter = 3 To sprHorizontal_Sheet1.ColumnCount - 1
                        ' Rewinding to intCurRow makes the increments below land on the same six
                        ' rows for every date column.
                        intCtr = intCurRow
                        ' AttDate comes from SQL style 103 (dd/mm/yyyy), and the Tag holds the
                        ' date as dd/MM/yyyy text, which is compared as it is. When no row
                        ' matches, that day's six cells stay empty. Only the first matching row
                        ' is used.
                        If dsMonthlyAttendance.Tables(0).Select(strRegField & _
                           " And AttDate='" & sprHorizontal_Sheet1.Columns(intColumnCounter).Tag & "'").Length > 0 Then

                            ' Declared as Object, so the field reads are late bound on the DataRow
                            ' that Select returns.
                            Dim mrowMonthlyRegister As Object
                            ' The same filter appears in the Length test just above. Any change to
                            ' how a day is matched must be made in both places.
                            mrowMonthlyRegister = dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                                  " And AttDate='" & sprHorizontal_Sheet1.Columns(intColumnCounter).Tag & "'")(0)
                            If Not IsDBNull(mrowMonthlyRegister("InTime")) Then
                                sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1
                                ' HH:mm gives 24-hour hours and minutes and drops the seconds,
                                ' whereas the vertical layout shows HH:mm:ss.
                                sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Text = Format(mrowMonthlyRegister("InTime"), "HH:mm")

                                ' For the licences listed, LateCount drives the highlight,
                                ' otherwise LateMark does. Only the text "1" turns the cell
                                ' MistyRose, and DBNull counts as "0".
                                Dim blnhighlightLateAttendance As String
                                If LicenseTPCRN = "1548951908" Or _
                                    LicenseTPCRN = "1512381907" Or _
                                    LicenseUserId = "contact@vendor.example" Then
                                    blnhighlightLateAttendance = IIf(IsDBNull(mrowMonthlyRegister("LateCount")) = True, "0", mrowMonthlyRegister("LateCount"))
                                Else
                                    blnhighlightLateAttendance = IIf(IsDBNull(mrowMonthlyRegister("LateMark")) = True, "0", mrowMonthlyRegister("LateMark"))
                                End If

                                If blnhighlightLateAttendance = "1" Then

                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.MistyRose

                                End If

                            End If
                            intCtr += 1
                            ' Code and name are repeated on every row of the block, so each row
                            ' still identifies the employee when some rows are hidden. They are
                            ' written only on days that have data, so an employee with no matching
                            ' date shows them only on the block's first row.
                            sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString

                            ' For the listed licences, EarlyCount drives the out-time highlight.
                            ' Otherwise the same LateMark flag as the in-time cell is used, so
                            ' both cells turn MistyRose together.
                            If Not IsDBNull(mrowMonthlyRegister("OutTime")) Then
                                sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1
                                sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Text = Format(mrowMonthlyRegister("OutTime"), "HH:mm")
                                Dim blnhighlighLateAttendanceMark As String

                                If LicenseTPCRN = "1548951908" Or _
                                    LicenseTPCRN = "1512381907" Or _
                                    LicenseUserId = "contact@vendor.example" Then
                                    blnhighlighLateAttendanceMark = IIf(IsDBNull(mrowMonthlyRegister("EarlyCount")) = True, "0", mrowMonthlyRegister("EarlyCount"))
                                Else
                                    blnhighlighLateAttendanceMark = IIf(IsDBNull(mrowMonthlyRegister("LateMark")) = True, "0", mrowMonthlyRegister("LateMark"))
                                End If

                                If blnhighlighLateAttendanceMark = "1" Then

                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.MistyRose

                                End If

                            End If
                            intCtr += 1
                            sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1
                            ' DBNull.ToString gives empty text, and Val of that is 0, so a missing
                            ' value shows as 0 rather than a blank cell. Val reads only the
                            ' leading number and always uses a dot as the decimal separator.
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Value = Val(mrowMonthlyRegister("TotalWorkinhHr").ToString)

                            ' The day's value is read back from the cell and passed through
                            ' ConvertHoursToMinits before it is summed. The sum is rounded with
                            ' Math.Round and passed through ConvertMinitsToHour for display.
                            dblTotalWorkingHr = dblTotalWorkingHr + ConvertHoursToMinits(sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Value)
                            sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.ColumnCount - 2).Text = _
                                ConvertMinitsToHour(Math.Round(dblTotalWorkingHr))

                            Dim strhighlightLaterMarkStatusHorizontalWise As String
                            ' The LateMarkDeducted flag colours the working-hours cell of the day,
                            ' not the in-time cell.
                            strhighlightLaterMarkStatusHorizontalWise = IIf(IsDBNull(mrowMonthlyRegister("LateMarkDeducted")) = True, "0", mrowMonthlyRegister("LateMarkDeducted"))

                            ' The LateMarkDeducted highlight applies only outside the listed
                            ' licences.
                            If LicenseTPCRN <> "1548951908" And _
                                LicenseTPCRN <> "1512381907" And _
                                LicenseUserId <> "contact@vendor.example" Then

                                If strhighlightLaterMarkStatusHorizontalWise = "1" Then

                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.FromArgb(255, 153, 102)

                                End If

                            End If

                            intCtr += 1
                            sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1
                            ' DBNull and Val behave here as in the working-hours row, so a missing
                            ' extra-hours value shows as 0.
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Value = Val(mrowMonthlyRegister("ExtraWorkingHr").ToString)
                            dblTotalExtraWorkingHr = dblTotalExtraWorkingHr + ConvertHoursToMinits(sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Value)
                            sprHorizontal_Sheet1.Cells(intCtr, sprHorizontal_Sheet1.ColumnCount - 2).Text = _
                                ConvertMinitsToHour(Math.Round(dblTotalExtraWorkingHr))

                            intCtr += 1
                            sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1
                            ' The clubbing check below compares this text with Absent, Present,
                            ' WeeklyOFF, Holiday and WeeklyOFFCumHoliday. Those values must
                            ' therefore equal the stored status text exactly.
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Text = mrowMonthlyRegister("AttendanceStatus").ToString
                            ' Column 1 of an attendance code row holds a colour as ARGB integer
                            ' text. When that text is blank, absent and half-day types get
                            ' LightPink and every other type gets White. The code ID must exist in
                            ' dsAttendanceCode, otherwise Select(...)(0) throws and the load stops
                            ' in the Catch.
                            If Val(mrowMonthlyRegister("AttendanceCodeID").ToString) > 0 Then
                                ' ItemArray(1) is assigned to a String. A DBNull in that column
                                ' cannot be converted, so the load would end in the Catch.
                                strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCodeID=" & _
                                     IIf(IsDBNull(mrowMonthlyRegister("AttendanceCodeID")) = True, 0, mrowMonthlyRegister("AttendanceCodeID")))(0).ItemArray(1)
                                Dim strState As String = dsAttendanceCode.Tables(0).Select("AttCodeID=" & mrowMonthlyRegister("AttendanceCodeID").ToString)(0)("AttCodeType").ToString()
                                If Trim(strForwardDeducedShortHrSt) <> "" Then
                                    ' The text is parsed as a signed integer and used as ARGB.
                                    ' Negative values are normal, because an opaque colour has its
                                    ' top bit set: -1, for example, is opaque white.
                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.FromArgb(Convert.ToInt64(strForwardDeducedShortHrSt))
                                Else
                                    ' Only these three exact type names give LightPink. Any other
                                    ' AttCodeType, including an empty one, gives White.
                                    If String.IsNullOrEmpty(strState) = False And (strState = "Absent Mark" Or strState = "First Halfday Present Mark" Or strState = "Second Halfday Present Mark") Then
                                        sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.LightPink
                                    Else
                                        sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.White
                                    End If


                                End If
                            End If

                            ' When this day reads Absent and the day before is a weekly off,
                            ' holiday or both, the leave is clubbed across the off days. The walk
                            ' back stops at the first Present or Absent, and any other status is
                            ' passed over. Only an Absent found first marks the days in between.
                            ' Column 3 has no earlier day, so it is never checked.
                            If blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff And intColumnCounter > 3 Then
                                ' The test reads grid cells, not data rows, so days already
                                ' rewritten to Absent in this pass count as Absent.
                                If sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Text = Absent And _
                                    (sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter - 1).Text = WeeklyOFF Or sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter - 1).Text = Holiday Or sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter - 1).Text = WeeklyOFFCumHoliday) Then
                                    Dim intPrevWorkingDayCounter As Integer
                                    Dim blnPrevWorkingDayAbsent As Boolean
                                    Dim blnAllBetweenDayNonWorking As Boolean
                                    blnAllBetweenDayNonWorking = True
                                    blnPrevWorkingDayAbsent = False
                                    ' The walk runs from the previous day back to column 3. If it
                                    ' finds neither Present nor Absent, blnPrevWorkingDayAbsent
                                    ' stays False and nothing is rewritten.
                                    For intPrevWorkingDayCounter = intColumnCounter - 1 To 3 Step -1
                                        If sprHorizontal_Sheet1.Cells(intCtr, intPrevWorkingDayCounter).Text = Present Then
                                            Exit For
                                        ElseIf sprHorizontal_Sheet1.Cells(intCtr, intPrevWorkingDayCounter).Text = Absent Then
                                            blnPrevWorkingDayAbsent = True
                                            Exit For
                                        End If
                                    Next
                                    If blnPrevWorkingDayAbsent And blnAllBetweenDayNonWorking Then
                                        ' This loop starts from the value intPrevWorkingDayCounter
                                        ' kept when the backward loop left by Exit For, which is
                                        ' the column of the earlier Absent. Example: Fri Absent,
                                        ' Sat and Sun WeeklyOFF, Mon Absent, so Fri to Sun all
                                        ' become Absent.
                                        For intPrevWorkingDayCounter = intPrevWorkingDayCounter To intColumnCounter - 1


                                            ' Every cell from the earlier Absent up to the day
                                            ' before is set to Absent, including that earlier
                                            ' Absent itself. blnDeductedHalfday is set so the grid
                                            ' is saved after the load.
                                            sprHorizontal_Sheet1.Cells(intCtr, intPrevWorkingDayCounter).Text = Absent
                                            blnDeductedHalfday = True
                                            ' When dsAttendanceCode has no row with ID 11, the
                                            ' rewritten cell keeps the colour it already had.
                                            If dsAttendanceCode.Tables(0).Select("AttCodeID=11").Length > 0 Then
                                                strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCodeID=11")(0).ItemArray(1)
                                                If Trim(strForwardDeducedShortHrSt) <> "" Then
                                                    sprHorizontal_Sheet1.Cells(intCtr, intPrevWorkingDayCounter).BackColor = Color.FromArgb(Convert.ToInt64(strForwardDeducedShortHrSt))
                                                Else
                                                    sprHorizontal_Sheet1.Cells(intCtr, intPrevWorkingDayCounter).BackColor = Color.White
                                                End If
                                            End If
                                        Next

                                    End If

                                End If
                            End If

                            ' The request row is the sixth row of the block, intCurRow plus 5.
                            intCtr += 1
                            sprHorizontal_Sheet1.Cells(intCtr, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString
                            ' ApproveReqCode is shown as is, and DBNull shows as empty text.
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).Text = mrowMonthlyRegister("ApproveReqCode").ToString
                            sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).CellType = cellType1

                            ' A RequestID takes precedence over ApproveReqCode for the colour
                            ' lookup. The surrounding If guarantees one of the two branches
                            ' assigns strForwardDeducedShortHrSt.
                            If Val(mrowMonthlyRegister("RequestID").ToString) > 0 Or Not String.IsNullOrEmpty(mrowMonthlyRegister("ApproveReqCode").ToString) Then

                                If Val(mrowMonthlyRegister("RequestID").ToString) > 0 Then
                                    ' RequestID is looked up as an AttCodeID, so request values
                                    ' share the numbering of dsAttendanceCode. A RequestID with no
                                    ' matching row throws, and the Catch ends the load.
                                    strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCodeID=" & _
                                         IIf(IsDBNull(mrowMonthlyRegister("RequestID")) = True, 0, mrowMonthlyRegister("RequestID")))(0).ItemArray(1)

                                Else
                                    If Not String.IsNullOrEmpty(mrowMonthlyRegister("ApproveReqCode").ToString) Then
                                        ' Here the lookup matches ApproveReqCode against the
                                        ' AttCode text column instead of the numeric ID.
                                        strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCode='" & mrowMonthlyRegister("ApproveReqCode").ToString & "'")(0).ItemArray(1)
                                    End If

                                End If

                                If Trim(strForwardDeducedShortHrSt) <> "" Then

                                    ' The light-green In Time marking applies only outside the
                                    ' listed licences. The request cell itself is coloured for
                                    ' everyone.
                                    If LicenseTPCRN <> "1548951908" And _
                                        LicenseTPCRN <> "1512381907" And _
                                        LicenseUserId <> "contact@vendor.example" Then

                                        ' intCtr - 5 is the In Time row, because the six rows per
                                        ' employee keep a fixed order. A coloured request marks a
                                        ' filled In Time cell light green.
                                        If sprHorizontal_Sheet1.Cells(intCtr - 5, intColumnCounter).Text <> "" Then
                                            sprHorizontal_Sheet1.Cells(intCtr - 5, intColumnCounter).BackColor = Color.FromArgb(204, 255, 204)
                                        End If

                                    End If


                                    ' Uses the same signed ARGB parsing as the status cell.
                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.FromArgb(Convert.ToInt64(strForwardDeducedShortHrSt))
                                Else
                                    ' A blank colour sets White, which overwrites any colour left
                                    ' in the cell from earlier formatting.
                                    sprHorizontal_Sheet1.Cells(intCtr, intColumnCounter).BackColor = Color.White
                                End If

                            End If
                        End If
                    Next

                    ' For the licences listed in this condition, each employee block takes seven
                    ' rows, leaving one blank. Otherwise it takes six. intCtr is moved past the
                    ' block here because the date loop always rewinds it.
                    If LicenseTPCRN = "1548951908" Or _
                         LicenseTPCRN = "1512381907" Or _
                         LicenseUserId = "contact@vendor.example" Then
                        intCtr = intCurRow + 7
                    Else
                        intCtr = intCurRow + 6
                    End If

                    ' One step per employee, so the bar reaches Maximum after the last block.
                    Me.ProgressBarl.PerformStep()

                Next intloop
                grpProgBar.Visible = False
                sprHorizontal.Enabled = True

                ' The grid values changed by clubbing are saved only when at least one change was
                ' made. The vertical layout never sets this flag.
                If blnDeductedHalfday Then
                    SaveAttendanceRegister()
                End If

                ' The vertical layout is skipped. Finally still runs and restores the cursor.
                Exit Sub
            End If

            ' The vertical layout uses its own progress controls, progrbar and grpProgrBar,
            ' separate from the horizontal ones.
            Me.progrbar.Minimum = 1
            Me.progrbar.Maximum = 1
            Me.progrbar.Value = 1
            Me.progrbar.Step = 1
            Me.grpProgrBar.Visible = True
            Me.sprMonthlyRegister.Enabled = False

            Me.progrbar.Maximum = dtEmployeeList.Rows.Count

            ' In the vertical layout each employee has one row, with row index equal to intloop.
            ' Each date takes five columns from column 4: in, out, hours, status and request.
            For intloop = 0 To dtEmployeeList.Rows.Count - 1
                Application.DoEvents()

                ' The vertical grid also grows one row at a time, always keeping a row beyond
                ' intloop.
                If intloop >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                    sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                End If

                ' Without the attendance module and after the trial expires, loading stops once 10
                ' rows are filled.
                If blnAttendanceModule = False And TrialVersionExpired = True And sprMonthlyRegister_Sheet1.NonEmptyRowCount = 10 Then
                    ' The count is checked before row intloop is filled, so exactly 10 employees
                    ' appear when the limit applies. Leaving the loop still reaches the lines that
                    ' hide the progress group and enable the grid.
                    Exit For
                End If

                strRegField = "EmployeeID=" & dtEmployeeList.Rows(intloop)(0).ToString & ""

                ' The tall rows make room for the vertical text.
                sprMonthlyRegister_Sheet1.Rows(intloop).Height = 60.0
                ' Branch, department, name and code come from the employee's first row. Columns 0
                ' to 3 are fixed, and the date groups start at column 4.
                sprMonthlyRegister_Sheet1.Cells(intloop, 0).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("Branch").ToString
                sprMonthlyRegister_Sheet1.Cells(intloop, 1).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("Department").ToString
                sprMonthlyRegister_Sheet1.Cells(intloop, 2).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpName").ToString
                sprMonthlyRegister_Sheet1.Cells(intloop, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                sprMonthlyRegister_Sheet1.Cells(intloop, 3).Text = dsMonthlyAttendance.Tables(0).Select(strRegField)(0)("EmpCode").ToString
                sprMonthlyRegister_Sheet1.Cells(intloop, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                ' Header cell (0, intCtr) holds the date text compared with AttDate, so it must be
                ' in dd/MM/yyyy form.
                For intCtr = 4 To sprMonthlyRegister_Sheet1.ColumnCount - 4 Step 5
                    ' Groups start at column 4 and step by 5, and the bound ColumnCount-4 admits
                    ' the last full group. For 31 days the grid has 4 + 155 = 159 columns, the
                    ' bound is 155, and the last group starts at 154 and covers 154 to 158. Every
                    ' cell in a group repeats this same Select, so a change to the match must be
                    ' made in each copy.
                    If dsMonthlyAttendance.Tables(0).Select(strRegField & _
                       " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'").Length > 0 Then

                        ' A DBNull InTime leaves the cell blank and unformatted. A day with no row
                        ' leaves all five of its cells untouched.
                        If Not IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("InTime")) Then
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr).CellType = cellType1
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr).Text = Format(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                 " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("InTime"), "HH:mm:ss")

                        End If

                        If Not IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("OutTime")) Then
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 1).CellType = cellType1
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 1).Text = Format(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("OutTime"), "HH:mm:ss")

                        End If

                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 2).CellType = cellType1

                        ' The DBNull guard turns a missing value into 0. The result is set through
                        ' Value rather than Text, so it stays numeric.
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 2).Value = Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                             " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("TotalWorkinhHr")) = True, 0, dsMonthlyAttendance.Tables(0).Select(strRegField & _
                             " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("TotalWorkinhHr")))

                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).CellType = cellType1
                        ' A DBNull status shows as empty text, matching what ToString gives in the
                        ' horizontal layout.
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).Text = _
                            IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceStatus")) = True, "", dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceStatus"))

                        ' The status colour comes only from AttendanceCodeID. This layout has no
                        ' LightPink fallback by AttCodeType and no leave clubbing.
                        If Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                    " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceCodeID")) = True, 0, dsMonthlyAttendance.Tables(0).Select(strRegField & _
                        " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceCodeID"))) > 0 Then
                            ' The same ItemArray(1) read as in the horizontal layout, so the same
                            ' rule holds: a DBNull colour column ends the load in the Catch.
                            strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCodeID=" & _
                                                         IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                                     " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceCodeID")) = True, 0, dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                                     " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("AttendanceCodeID")))(0).ItemArray(1)

                            If Trim(strForwardDeducedShortHrSt) <> "" Then
                                sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).BackColor = Color.FromArgb(Convert.ToInt64(strForwardDeducedShortHrSt))
                            Else
                                sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).BackColor = Color.White
                            End If

                        End If

                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).Text = _
                            IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("ApproveReqCode")) = True, "", dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("ApproveReqCode"))
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).CellType = cellType1
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center


                        ' Here the request colour comes from RequestID only, and ApproveReqCode
                        ' alone leaves the cell uncoloured.
                        If Val(IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("RequestID")) = True, 0, dsMonthlyAttendance.Tables(0).Select(strRegField & _
                            " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("RequestID"))) > 0 Then
                            strForwardDeducedShortHrSt = dsAttendanceCode.Tables(0).Select("AttCodeID=" & _
                                                         IIf(IsDBNull(dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                                         " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("RequestID")) = True, 0, dsMonthlyAttendance.Tables(0).Select(strRegField & _
                                                         " And AttDate='" & sprMonthlyRegister_Sheet1.ColumnHeader.Cells(0, intCtr).Text & "'")(0)("RequestID")))(0).ItemArray(1)
                            If Trim(strForwardDeducedShortHrSt) <> "" Then
                                sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).BackColor = Color.FromArgb(Convert.ToInt64(strForwardDeducedShortHrSt))
                            Else
                                sprMonthlyRegister_Sheet1.Cells(intloop, intCtr + 4).BackColor = Color.White
                            End If

                        End If
                    End If
                Next intCtr

                ' One step per employee. When the row limit stops the loop early, the bar stays
                ' short of Maximum.
                Me.progrbar.PerformStep()
            Next intloop

            grpProgrBar.Visible = False
            sprMonthlyRegister.Enabled = True

        Catch ex As Exception
            ' Both layouts' progress groups and grids are reset, because the failure could come
            ' from either branch.
            grpProgrBar.Visible = False
            sprMonthlyRegister.Enabled = True
            grpProgBar.Visible = False
            sprHorizontal.Enabled = True

            ' Any failure leaves the grid partly filled and is logged under this method name.
            LogError(ex.Message, "LoadMonthlyAttendanceRegister", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared fields that are cleared after every load,
            ' whether it succeeded or failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The shared reader is closed only when it is set.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            ' The cursor is restored after success, an error or the early exit from the horizontal
            ' layout.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

End Class
