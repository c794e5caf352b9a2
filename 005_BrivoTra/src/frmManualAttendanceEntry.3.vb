' Fills shift details into an employee attendance sheet from rotation data, and saves manually
' entered IN/OUT times for one date. LoadEmployeeShiftDetails queries the rotations and shifts
' that apply to the selected employee on a row's date. It works out which shift of the rotation is
' in force and writes the rotation ID, shift ID and branch into columns 2–4 of
' sprEmpAttendance_Sheet1. Editing sprAttendanceEntry sets blnAttendanceChanged, and btnSave_Click
' does database work only while that flag is set. It deletes the day's existing rows for the
' listed employees and inserts fresh rows from the grid inside one transaction. Branch and
' department changes route through the group handler, and the button hover handlers apply theme
' effects.
Imports System.Data.SqlClient
Partial Public Class frmManualAttendanceEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by any edit in sprAttendanceEntry. While it is False, btnSave_Click skips all database
    ''' work. btnSave_Click resets it to False after any run that raises no error.
    ''' </summary>
    Private blnAttendanceChanged As Boolean
    ''' <summary>
    ''' Sheet that LoadEmployeeShiftDetails reads and fills: column 0 holds the row's date, and
    ''' columns 2, 3 and 4 receive the rotation ID, shift ID and branch.
    ''' </summary>
    Friend WithEvents sprEmpAttendance_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' The date in column 0 of row introw and the employee selected in cboEmployeeName decide the
    ''' lookup. When the query returns no rows, the cells are left untouched. Any runtime error is
    ''' logged through LogError, and the sub then exits through ExitHandler.
    ''' </summary>
    Private Sub LoadEmployeeShiftDetails(ByVal introw As Integer)
        On Error GoTo Errhand

        Dim drSql As SqlDataReader
        Dim cmdSql As New SqlCommand
        Dim intindex As Int16
        Dim dataforstandardemp As New DataSet
        Dim rotationdate, fromdate, todate, currentdate, startdate, enddate, tempdate, tempdate1 As Date
        Dim intNoofshift As Int16
        Dim intcurshiftcounter As Int16
        Dim intcurrentshift As Int16
        Dim strBranchName As String = ""
        dataforstandardemp.Clear()
        ' The cell value must convert to a Date; otherwise the conversion error jumps to Errhand
        ' and nothing is written.
        currentdate = sprEmpAttendance_Sheet1.Cells(introw, 0).Value
        ' For each RotationID, the inner R query takes the employee's latest RDate on or before
        ' the current date. S adds that entry's CurrentShift and the RotationMaster type, period
        ' and shift count, and RotationDetails supplies the shifts. Ordering by RotationDate DESC,
        ' then SrNo, puts the newest rotation first with its shifts in SrNo order. So Rows(0)
        ' carries the active settings, and Rows(n - 1) is that rotation's nth shift.
        StrSql = "Select Rotation.RotationID, Rotation.RotationDate, Rotation.RotationType," & _
                    "Rotation.RotationPeriod, Rotation.NoOfShift, " & _
                            "Rotation.CurrentShift, Shift.ShiftID, Shift.FomDate, Shift.Todate, Shift.SrNo,Shift.Branch " & _
                            "From RotationDetails as Shift Left Outer Join  " & _
                            "(Select R.* , S.DeductorAssesseeNo, S.RotationType, S.RotationPeriod,S.NoOfShift, S.CurrentShift From " & _
                            " (Select RotationID , Max(RDate) RotationDate From dbo.EmployeeShiftDetails as P " & _
                            "Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And EmployeeID = @EmployeeID" & _
                            " And convert(datetime,RDate,103) <= convert(datetime,@CurrentDate,103) Group By RotationID) as R " & _
                            "Left Outer Join (Select A.DeductorAssesseeNo, B.RotationID, B.RotationDate,B.CurrentShift, A.RotationType, " & _
                            " A.RotationPeriod, A.NoOfShift From dbo.RotationMaster as A Right Outer Join" & _
                            "(Select RotationID, CurrentShift , Max(RDate) RotationDate " & _
                            " From dbo.EmployeeShiftDetails  Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ")" & _
                            " And EmployeeID = @EmployeeID" & _
                            " And convert(datetime,RDate,103) <= convert(datetime,@CurrentDate,103) Group By RotationID, CurrentShift) as B " & _
                            "on A.RotationID = B.RotationID) as S " & _
                            "on R.RotationID = S.RotationID and R.RotationDate = S.RotationDate " & _
                            " ) as Rotation on Shift.DeductorAssesseeNo = Rotation.DeductorAssesseeNo And " & _
                            " Rotation.RotationID = Shift.RotationID Where(Shift.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And Shift.RotationID is NOT NULL" & _
                            " And Rotation.RotationID IS NOT NULL Order By Rotation.RotationDate DESC,Shift.SrNo"

        CheckDatabaseConnection()
        Dim adpt As New SqlDataAdapter(StrSql, cnTpForms)
        ' The employee ID is the first column of the selected combo item, so a selection must
        ' exist; with SelectedIndex at -1 the lookup raises an error that goes to Errhand.
        adpt.SelectCommand.Parameters.AddWithValue("@EmployeeID", cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString)
        ' The date goes in as text, and the SQL parses it with style 103, so the string must be in
        ' day/month/year order for the comparison with RDate to hold.
        adpt.SelectCommand.Parameters.AddWithValue("@CurrentDate", currentdate.ToString)
        adpt.Fill(dataforstandardemp)
        ' Work starts only when at least one row came back.
        If IIf(IsDBNull(dataforstandardemp.Tables(0).Rows.Count), 0, dataforstandardemp.Tables(0).Rows.Count) > 0 Then
            ' Only rotations with more than one shift need the period calculation. A null or
            ' single NoOfShift takes the Else branch and uses the first row directly.
            If IIf(IsDBNull(dataforstandardemp.Tables(0).Rows(0)("NoOfShift")), 0, dataforstandardemp.Tables(0).Rows(0)("NoOfShift")) > 1 Then
                ' Type 1 cycles shifts by calendar period; type 2 picks the shift whose
                ' FomDate..ToDate range contains the date. With any other type, intindex stays 0
                ' and strBranchName stays empty, and both are still written below.
                Select Case dataforstandardemp.Tables(0).Rows(0)("RotationType")
                    Case 1 'Weekly Rotation
                        Select Case dataforstandardemp.Tables(0).Rows(0)("RotationPeriod")
                            Case 0 'once in a week
                                ' DayOfWeek counts from Sunday = 0, so this gives the week start
                                ' intWeekstartFrom days after the previous Sunday. For example, on
                                ' a Wednesday (3) with intWeekstartFrom 1, it steps back 3 days to
                                ' Sunday and forward 1 day to Monday. With intWeekstartFrom 4 the
                                ' result would be the next day, so the check below moves it back a
                                ' week.
                                tempdate = currentdate.AddDays(-(currentdate.DayOfWeek())).AddDays(intWeekstartFrom)
                                If tempdate > currentdate Then
                                    tempdate = tempdate.AddDays(-7)
                                End If
                                intNoofshift = Val(dataforstandardemp.Tables(0).Rows(0)("NoOfShift"))
                                rotationdate = dataforstandardemp.Tables(0).Rows(0)("RotationDate")
                                ' The rotation date is aligned to the start of its week in the
                                ' same way, so the day gap below is always a whole number of
                                ' weeks.
                                tempdate1 = rotationdate.AddDays(-(rotationdate.DayOfWeek()) + intWeekstartFrom)
                                If tempdate1 > rotationdate Then
                                    tempdate1 = tempdate1.AddDays(-7)
                                End If
                                intcurrentshift = dataforstandardemp.Tables(0).Rows(0)("CurrentShift")
                                intcurshiftcounter = 0
                                ' Each pass tests whether the rotation week plus k weeks sits a
                                ' whole multiple of N weeks before the current week, advancing the
                                ' shift with wraparound on each miss. For example, N = 3 and
                                ' CurrentShift 2, with the rotation week on 1 Jan and the current
                                ' week on 15 Jan. At k = 0 the gap is 14 days, so it moves to
                                ' shift 3. At k = 1 the gap is 7 days, so it moves to shift 1. At
                                ' k = 2 the gap is 0, so shift 1 is chosen.
                                While intcurshiftcounter < intNoofshift
                                    If DateDiff(DateInterval.Day, tempdate1.AddDays(7 * intcurshiftcounter), tempdate, , ) Mod (intNoofshift * 7) = 0 Then
                                        ' The shift number is used as a 1-based position among the
                                        ' returned rows, so CurrentShift must lie between 1 and
                                        ' the row count; any other value raises an error caught by
                                        ' Errhand.
                                        intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                        strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                        Exit While
                                    Else
                                        If intcurrentshift = intNoofshift Then
                                            intcurrentshift = 1
                                        Else
                                            intcurrentshift = intcurrentshift + 1
                                        End If
                                    End If
                                    intcurshiftcounter = intcurshiftcounter + 1
                                End While
                            Case 1 'once in two week
                                rotationdate = dataforstandardemp.Tables(0).Rows(0)("RotationDate")
                                intNoofshift = Val(dataforstandardemp.Tables(0).Rows(0)("NoOfShift"))
                                ' Half-month periods: days 16 and later map to the 16th of the
                                ' month, and earlier days map to the 1st. The current date gets
                                ' the same mapping below.
                                If rotationdate.Day >= 16 Then
                                    startdate = rotationdate.AddDays(-(rotationdate.Day - 16))
                                Else
                                    startdate = rotationdate.AddDays(-rotationdate.Day + 1)
                                End If
                                If currentdate.Day >= 16 Then
                                    enddate = currentdate.AddDays(-(currentdate.Day - 16))
                                Else
                                    enddate = currentdate.AddDays(-currentdate.Day + 1)
                                End If
                                intcurrentshift = dataforstandardemp.Tables(0).Rows(0)("CurrentShift")
                                intcurshiftcounter = 0
                                tempdate = startdate
                                ' Each pass covers one half-month period. A period is chosen when
                                ' tempdate equals enddate, when the day gap is a multiple of 15·N,
                                ' or when the remainder leaves under 15 days to the next multiple.
                                ' For example, N = 2, a start of 1 Jan and enddate 16 Jan. The gap
                                ' of 15 fails all three tests, so it steps to 16 Jan with the next
                                ' shift, where the gap is 0.
                                While intcurshiftcounter < intNoofshift
                                    If tempdate.Day = 1 Then
                                        If (intNoofshift * 15) - (DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 15)) < 15 Or _
                                        Format$(tempdate, "dd/MM/yyyy") = Format$(enddate, "dd/MM/yyyy") Or _
                                        DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 15) = 0 Then
                                            intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                            strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                            Exit While
                                        Else
                                            ' From the 1st, the next half-month begins 15 days
                                            ' later, on the 16th.
                                            tempdate = tempdate.AddDays(15)
                                            If intcurrentshift = intNoofshift Then
                                                intcurrentshift = 1
                                            Else
                                                intcurrentshift = intcurrentshift + 1
                                            End If
                                            intcurshiftcounter = intcurshiftcounter + 1
                                        End If
                                    Else
                                        If (intNoofshift * 15) - (DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 15)) < 15 Or _
                                        Format$(tempdate, "dd/MM/yyyy") = Format$(enddate, "dd/MM/yyyy") Or _
                                        DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 15) = 0 Then
                                            intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                            strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                            Exit While
                                        Else
                                            ' From the 16th, this jumps to the 1st of the next
                                            ' month. For example, 16 Jan + 1 month = 16 Feb, less
                                            ' 15 days = 1 Feb.
                                            tempdate = tempdate.AddMonths(1).AddDays(-(tempdate.Day - 1))
                                            If intcurrentshift = intNoofshift Then
                                                intcurrentshift = 1
                                            Else
                                                intcurrentshift = intcurrentshift + 1
                                            End If
                                            intcurshiftcounter = intcurshiftcounter + 1
                                        End If
                                    End If
                                End While
                            Case 2 'once in a month
                                ' Both the current date and the rotation date are moved to the 1st
                                ' of their month. DateDiff by month then counts whole calendar
                                ' months between them.
                                enddate = currentdate.AddDays(-(currentdate.Day) + 1)
                                intNoofshift = Val(dataforstandardemp.Tables(0).Rows(0)("NoOfShift"))
                                rotationdate = dataforstandardemp.Tables(0).Rows(0)("RotationDate")
                                intcurrentshift = dataforstandardemp.Tables(0).Rows(0)("CurrentShift")
                                intcurshiftcounter = 0
                                startdate = rotationdate.AddDays(-(rotationdate.Day) + 1)
                                ' This loop runs at most N times.
                                While intcurshiftcounter < intNoofshift
                                    ' For example, N = 3 and CurrentShift 1, with the rotation in
                                    ' March and the current date in May. At k = 0 the gap is 2, so
                                    ' it moves to shift 2. At k = 1 the gap is 1, so it moves to
                                    ' shift 3. At k = 2 the gap is 0, so shift 3 is chosen: March
                                    ' 1, April 2, May 3.
                                    If DateDiff(DateInterval.Month, startdate.AddMonths(1 * intcurshiftcounter), enddate, , ) Mod (intNoofshift * 1) = 0 Then
                                        intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                        strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                        Exit While
                                    Else
                                        If intcurrentshift = intNoofshift Then
                                            intcurrentshift = 1
                                        Else
                                            intcurrentshift = intcurrentshift + 1
                                        End If
                                    End If
                                    intcurshiftcounter = intcurshiftcounter + 1
                                End While
                            ' Ten-day periods: days 11–20 map to the 11th, days 21 and later to
                            ' the 21st, and days 1–10 to the 1st.
                            Case 3
                                rotationdate = dataforstandardemp.Tables(0).Rows(0)("RotationDate")
                                intNoofshift = Val(dataforstandardemp.Tables(0).Rows(0)("NoOfShift"))
                                If rotationdate.Day >= 11 And rotationdate.Day < 21 Then
                                    startdate = rotationdate.AddDays(-(rotationdate.Day - 11))
                                ElseIf rotationdate.Day >= 21 Then
                                    startdate = rotationdate.AddDays(-(rotationdate.Day - 21))
                                Else
                                    startdate = rotationdate.AddDays(-rotationdate.Day + 1)
                                End If
                                If currentdate.Day >= 11 And currentdate.Day < 21 Then
                                    enddate = currentdate.AddDays(-(currentdate.Day - 11))
                                ElseIf currentdate.Day >= 21 Then
                                    enddate = currentdate.AddDays(-(currentdate.Day - 21))
                                Else
                                    enddate = currentdate.AddDays(-currentdate.Day + 1)
                                End If
                                intcurrentshift = dataforstandardemp.Tables(0).Rows(0)("CurrentShift")
                                intcurshiftcounter = 0
                                tempdate = startdate
                                ' This uses the same three-way test as the half-month case, but
                                ' with a cycle of 10·N days and periods starting on the 1st, 11th
                                ' and 21st.
                                While intcurshiftcounter < intNoofshift
                                    If tempdate.Day = 1 Or tempdate.Day = 11 Then
                                        If (intNoofshift * 10) - (DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 10)) < 10 Or _
                                        Format$(tempdate, "dd/MM/yyyy") = Format$(enddate, "dd/MM/yyyy") Or _
                                        DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 10) = 0 Then
                                            intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                            strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                            Exit While
                                        Else
                                            ' From the 1st or the 11th, the next period starts 10
                                            ' days later.
                                            tempdate = tempdate.AddDays(10)
                                            If intcurrentshift = intNoofshift Then
                                                intcurrentshift = 1
                                            Else
                                                intcurrentshift = intcurrentshift + 1
                                            End If
                                            intcurshiftcounter = intcurshiftcounter + 1
                                        End If
                                    Else
                                        If (intNoofshift * 10) - (DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 10)) < 10 Or _
                                        Format$(tempdate, "dd/MM/yyyy") = Format$(enddate, "dd/MM/yyyy") Or _
                                        DateDiff(DateInterval.Day, tempdate, enddate, , ) Mod (intNoofshift * 10) = 0 Then
                                            intindex = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("ShiftID")
                                            strBranchName = dataforstandardemp.Tables(0).Rows(intcurrentshift - 1)("Branch")
                                            Exit While
                                        Else
                                            ' From the 21st, this goes to the 1st of the next
                                            ' month, for example 21 Jan → 21 Feb → 1 Feb. So the
                                            ' last period of a month runs 8 to 11 days, depending
                                            ' on the month length.
                                            tempdate = tempdate.AddMonths(1).AddDays(-(tempdate.Day - 1))
                                            If intcurrentshift = intNoofshift Then
                                                intcurrentshift = 1
                                            Else
                                                intcurrentshift = intcurrentshift + 1
                                            End If
                                            intcurshiftcounter = intcurshiftcounter + 1
                                        End If
                                    End If
                                End While
                        End Select
                    Case 2 'Shift Changes
                        Dim intindex1 As Int16
                        ' Rows are scanned in query order, newest rotation first, and the first
                        ' row whose range holds the date wins.
                        For intindex1 = 0 To dataforstandardemp.Tables(0).Rows.Count - 1
                            ' The dates are formatted as dd/MM/yyyy and assigned back to Date
                            ' variables. This drops the time of day, so the range test compares
                            ' whole days; the string is parsed back to a Date using the current
                            ' culture.
                            fromdate = Format$(dataforstandardemp.Tables(0).Rows(intindex1)("FomDate"), "dd/MM/yyyy")
                            ' A null ToDate makes the range open-ended up to the current date.
                            If IsDBNull(dataforstandardemp.Tables(0).Rows(intindex1)("ToDate")) Then
                                todate = Format$(currentdate, "dd/MM/yyyy")
                            Else
                                todate = Format$(dataforstandardemp.Tables(0).Rows(intindex1)("ToDate"), "dd/MM/yyyy")
                            End If
                            currentdate = Format$(currentdate, "dd/MM/yyyy")
                            If (currentdate >= fromdate And currentdate <= todate) Then
                                intindex = dataforstandardemp.Tables(0).Rows(intindex1)("ShiftID")
                                strBranchName = dataforstandardemp.Tables(0).Rows(intindex1)("Branch")
                                Exit For
                            End If
                        Next
                End Select


                ' Every rotation type leaves its shift ID and branch in intindex and strBranchName.
                Me.sprEmpAttendance_Sheet1.Cells(introw, 2).Text = dataforstandardemp.Tables(0).Rows(0)("RotationID").ToString
                ' Stays 0 when no period or range matched.
                Me.sprEmpAttendance_Sheet1.Cells(introw, 3).Text = intindex
                Me.sprEmpAttendance_Sheet1.Cells(introw, 4).Text = strBranchName
            Else
                ' Single-shift rotation: the first row's shift and branch apply on every date.
                Me.sprEmpAttendance_Sheet1.Cells(introw, 3).Text = dataforstandardemp.Tables(0).Rows(0)("ShiftID")
                Me.sprEmpAttendance_Sheet1.Cells(introw, 4).Text = dataforstandardemp.Tables(0).Rows(0)("Branch")
                Me.sprEmpAttendance_Sheet1.Cells(introw, 2).Text = dataforstandardemp.Tables(0).Rows(0)("RotationID").ToString
            End If
        End If
        GoTo ExitHandler
Errhand:
        ' Resume ExitHandler clears the error state, so the cleanup below runs once and the sub
        ' ends normally.
        LogError(Err.Description, "frmManualAttendanceEntry - LoadEmployeeShiftDetails", True)
        Resume ExitHandler
ExitHandler:
        ' StrSql is not local to this method, so it is reset here after use.
        StrSql = vbNullString
        If (drSql Is Nothing) = False Then drSql.Close()
        Exit Sub
    End Sub
    Private Sub sprAttendanceEntry_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAttendanceEntry.EditChange
        ' Any cell edit in the entry sheet marks the data for saving.
        blnAttendanceChanged = True
    End Sub
    ''' <summary>
    ''' This runs only when blnAttendanceChanged is set. It loads the date's existing rows to give
    ''' both adapters a schema, then adds new rows from the grid. In one transaction it deletes the
    ''' old rows for the listed employees and inserts the new ones. The cursor is restored on every
    ''' path.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Errhand

        Dim drSql As SqlDataReader
        Dim introw As Integer
        Dim dtEmpAttendance As New DataTable
        Dim dtDailyAttendanceDetails As New DataTable
        Dim adpEmpAttendance As New SqlDataAdapter
        Dim adpDailyAttenanceDetails As New SqlDataAdapter
        Dim dsEmpAttendance As New DataSet
        Dim strDeleteEmployeeList As String
        Dim lstDeleteEmployeeIDs As New System.Collections.Generic.List(Of String)
        Dim drAttendance As DataRow
        Dim cmdTemp As SqlCommand
        Dim trnAttendance As SqlTransaction = Nothing
        Me.Cursor = Cursors.WaitCursor
        If blnAttendanceChanged = True Then
            ' This fill provides the table schema and the target for new rows. The loaded rows
            ' stay Unchanged, so Update later inserts only the Added rows.
            StrSql = "Select * From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103) "
            CheckDatabaseConnection()
            adpEmpAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            ' The parameter is a string, so converting it to nvarchar(10) keeps its first ten
            ' characters unchanged. The mask text must therefore read like the stored date
            ' rendered with style 103 (dd/mm/yyyy).
            adpEmpAttendance.SelectCommand.Parameters.AddWithValue("@AttendanceDate", mskDate.Text)
            dsEmpAttendance.Clear()
            adpEmpAttendance.Fill(dsEmpAttendance, "DailyAttendance")
            dtEmpAttendance = dsEmpAttendance.Tables("DailyAttendance")
            StrSql = "Select * From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103) "
            CheckDatabaseConnection()
            adpDailyAttenanceDetails = New SqlDataAdapter(StrSql, cnTpForms)
            adpDailyAttenanceDetails.SelectCommand.Parameters.AddWithValue("@AttendanceDate", mskDate.Text)
            adpDailyAttenanceDetails.Fill(dsEmpAttendance, "EmployeeAttendance")
            dtDailyAttendanceDetails.Clear()
            dtDailyAttendanceDetails = dsEmpAttendance.Tables("EmployeeAttendance")
            ' A row qualifies only with an employee ID in column 0 and a nonzero shift ID in
            ' column 10; other rows are neither deleted nor saved.
            For introw = 0 To Me.sprAttendanceEntry_Sheet1.NonEmptyRowCount - 1
                If Trim(sprAttendanceEntry_Sheet1.Cells(introw, 0).Text) <> "" And Val(sprAttendanceEntry_Sheet1.Cells(introw, 10).Text) <> 0 Then
                    ' The placeholder index is the list count before the Add, so each name matches
                    ' its value's position. The third qualifying employee gets @EmployeeID2, the
                    ' name bound to index 2 below.
                    If strDeleteEmployeeList = "" Then
                        strDeleteEmployeeList = "@EmployeeID" & lstDeleteEmployeeIDs.Count.ToString
                    Else
                        strDeleteEmployeeList = strDeleteEmployeeList & "," & "@EmployeeID" & lstDeleteEmployeeIDs.Count.ToString
                    End If
                    lstDeleteEmployeeIDs.Add(sprAttendanceEntry_Sheet1.Cells(introw, 0).Text.ToString)
                    ' IN (column 8) and OUT (column 9) times each become a separate Daily
                    ' Attendance row, marked by AttendanceStatus.
                    If sprAttendanceEntry_Sheet1.Cells(introw, 8).Value <> Nothing Then
                        drAttendance = dtEmpAttendance.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = sprAttendanceEntry_Sheet1.Cells(introw, 0).Text
                        ' DateValue parses the mask text by the current culture, and the format
                        ' gives a midnight time, for example "05/03/2024 00:00:00 AM".
                        drAttendance("AttendanceDate") = Format(DateValue(mskDate.Text), "dd/MM/yyyy HH:mm:ss tt")
                        drAttendance("AttendanceStatus") = "IN"
                        drAttendance("AttendanceTime") = sprAttendanceEntry_Sheet1.Cells(introw, 8).Value
                        dtEmpAttendance.Rows.Add(drAttendance)
                    End If
                    If sprAttendanceEntry_Sheet1.Cells(introw, 9).Value <> Nothing Then
                        drAttendance = dtEmpAttendance.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = sprAttendanceEntry_Sheet1.Cells(introw, 0).Text
                        drAttendance("AttendanceDate") = Format(DateValue(mskDate.Text), "dd/MM/yyyy HH:mm:ss tt")
                        drAttendance("AttendanceStatus") = "OUT"
                        drAttendance("AttendanceTime") = sprAttendanceEntry_Sheet1.Cells(introw, 9).Value
                        dtEmpAttendance.Rows.Add(drAttendance)
                    End If
                    ' One details row is added when at least one time is present. An employee with
                    ' a shift but no times is still in the delete list, so their existing rows for
                    ' the day are removed and nothing is re-added.
                    If sprAttendanceEntry_Sheet1.Cells(introw, 8).Value <> Nothing Or sprAttendanceEntry_Sheet1.Cells(introw, 9).Value <> Nothing Then
                        drAttendance = dtDailyAttendanceDetails.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = sprAttendanceEntry_Sheet1.Cells(introw, 0).Text
                        drAttendance("AttendanceDate") = Format(DateValue(mskDate.Text), "dd/MM/yyyy HH:mm:ss tt")
                        drAttendance("ShiftID") = Val(sprAttendanceEntry_Sheet1.Cells(introw, 10).Text)
                        drAttendance("RotationID") = Val(sprAttendanceEntry_Sheet1.Cells(introw, 11).Text)
                        drAttendance("Branch") = sprAttendanceEntry_Sheet1.Cells(introw, 12).Text
                        drAttendance("Designation") = sprAttendanceEntry_Sheet1.Cells(introw, 13).Text
                        drAttendance("Department") = sprAttendanceEntry_Sheet1.Cells(introw, 14).Text
                        drAttendance("Category") = sprAttendanceEntry_Sheet1.Cells(introw, 15).Text
                        drAttendance("ShiftName") = sprAttendanceEntry_Sheet1.Cells(introw, 5).Text
                        dtDailyAttendanceDetails.Rows.Add(drAttendance)
                    End If
                End If
            Next
            ' When no row qualified, nothing is deleted or inserted, yet the changed flag is still
            ' cleared below.
            If strDeleteEmployeeList <> "" Then
                ' Both deletes go in one batch separated by a newline and share the date and
                ' employee parameters.
                StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103) And EmployeeID In (" & strDeleteEmployeeList & ")"
                StrSql = StrSql & vbCrLf & "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103) And EmployeeID In (" & strDeleteEmployeeList & ")"
                CheckDatabaseConnection()
                cmdTemp = New SqlCommand(StrSql, cnTpForms)
                cmdTemp.Parameters.AddWithValue("@AttendanceDate", mskDate.Text)
                For intEmpIndex As Integer = 0 To lstDeleteEmployeeIDs.Count - 1
                    cmdTemp.Parameters.AddWithValue("@EmployeeID" & intEmpIndex.ToString, lstDeleteEmployeeIDs(intEmpIndex))
                Next
                ' A timeout of 0 lets the batch run without a time limit.
                cmdTemp.CommandTimeout = 0
                ' The builders derive INSERT statements from each adapter's single-table SELECT *.
                ' They are built before BeginTransaction: once a local transaction is pending,
                ' SqlClient rejects any command on that connection that is not enlisted in it.
                Dim cmdBuilder As New SqlCommandBuilder
                cmdBuilder = New SqlCommandBuilder(adpEmpAttendance)
                adpEmpAttendance.InsertCommand = cmdBuilder.GetInsertCommand()
                cmdBuilder = New SqlCommandBuilder(adpDailyAttenanceDetails)
                adpDailyAttenanceDetails.InsertCommand = cmdBuilder.GetInsertCommand()
                ' The delete and the inserts run in one transaction, so a failure keeps the old rows.
                trnAttendance = cnTpForms.BeginTransaction()
                ' Every command that runs on cnTpForms during the transaction must carry it, or
                ' SqlClient raises an error.
                cmdTemp.Transaction = trnAttendance
                adpEmpAttendance.SelectCommand.Transaction = trnAttendance
                adpEmpAttendance.InsertCommand.Transaction = trnAttendance
                adpDailyAttenanceDetails.SelectCommand.Transaction = trnAttendance
                adpDailyAttenanceDetails.InsertCommand.Transaction = trnAttendance
                ' The delete runs first, so the inserted rows replace the day's entries instead of
                ' duplicating them.
                cmdTemp.ExecuteNonQuery()
                adpEmpAttendance.Update(dsEmpAttendance, "DailyAttendance")
                adpDailyAttenanceDetails.Update(dsEmpAttendance, "EmployeeAttendance")
                trnAttendance.Commit()
            End If
        End If
        blnAttendanceChanged = False
        GoTo ExitHandler
Errhand:
        ' Rollback runs only when a transaction was begun and is still open; after Commit or
        ' Rollback its Connection is Nothing.
        If trnAttendance IsNot Nothing AndAlso trnAttendance.Connection IsNot Nothing Then trnAttendance.Rollback()
        LogError(Err.Description, "frmManualAttendanceEntry - btnSave_Click", True)
        Resume ExitHandler
ExitHandler:
        StrSql = vbNullString
        If (drSql Is Nothing) = False Then drSql.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ' Hover styling is delegated to frmAttaindenceRegForm and applies only when
        ' blnApplyColorTheme is set; the other three handlers follow the same pattern.
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
    End Sub
    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
    End Sub
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
    End Sub
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
    End Sub


    Private Sub cboBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBranch.SelectedIndexChanged
        ' This is ignored when nothing is selected or while blnFormLoadInProgress is set.
        ' Otherwise a branch change takes the same path as a group change.
        If cboBranch.SelectedIndex = -1 Or blnFormLoadInProgress = True Then
            Exit Sub
        End If
        cboGroup_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' Same guard as the branch handler: no selection or a form load in progress means no
        ' refresh through the group handler.
        If cboDepartment.SelectedIndex = -1 Or blnFormLoadInProgress = True Then
            Exit Sub
        End If

        cboGroup_SelectedIndexChanged(sender, e)
    End Sub
End Class
