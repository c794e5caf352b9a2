' When Enter is pressed in the date box, the form fills the attendance grid for that date; any
' other key goes to GetCustomDate. Each grid row is keyed by the employee ID in column 0. Rows
' with punches for the date take their times and shift data from those records. Rows without
' punches get shift, rotation and branch from LoadShiftDetails, which works them out from the
' employee's rotation history, and the scheduled in and out times come from the shift master by
' shift ID and branch. The blnLoadingAttendance flag keeps a second load from starting while
' DoEvents runs inside the loop.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmManualAttendanceEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only between a valid Enter and the ExitEloop label. Errors also pass through ExitEloop
    ''' via Resume, so the flag is always cleared again.
    ''' </summary>
    Private blnLoadingAttendance As Boolean

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Enter with a valid date clears columns 5 onward and refills them row by row. Columns: 5
    ''' shift name, 6 and 7 scheduled in and out, 8 and 9 punched in and out, 10 shift ID, 11
    ''' rotation ID, 12 branch, 13 to 15 designation, department and category.
    ''' </summary>
    Private Sub mskDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDate.KeyPress

        ' Setting Handled discards the key, so the box text cannot change while the grid is being
        ' filled.
        If blnLoadingAttendance Then
            e.Handled = True
            Exit Sub
        End If

        ' Any runtime error below is logged at ErrHand and then resumed at ExitEloop, so the
        ' cursor and the flag are always restored.
        On Error GoTo ErrHand

        Me.Cursor = Cursors.WaitCursor
        Dim odaAccCode As New SqlDataAdapter()
        Dim odaBank As New SqlDataAdapter()
        Dim dtAcc As New DataSet
        Dim dsBank As New DataSet
        Dim inti As Integer, j As Integer
        Dim dtrAccCode As SqlDataReader, acccost As Integer

        ' Character code 13 is Enter. Every other key is passed to GetCustomDate and no query
        ' runs.
        If Asc(e.KeyChar) <> 13 Then
            Call GetCustomDate(mskDate, e.KeyChar)
        Else

            ' IsDate parses the text with the current culture. On failure the grid is left
            ' untouched.
            If IsDate(mskDate.Text) = False Then
                MsgBox("Invalid Date Format", MsgBoxStyle.Information)
                GoTo ExitEloop
            End If

            blnLoadingAttendance = True
            dsBank.Clear()
            ' Table 0 of dsBank holds every shift for the deductor with a nonzero ShiftID. Later
            ' lookups filter it by ShiftID and BranchName to get InTime, OutTime and ShiftName.
            StrSql = "select * From [ShiftMaster] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ShiftID Is Not Null And ShiftID <> 0 "
            CheckDatabaseConnection()
            Dim cmdBank As New SqlDataAdapter(StrSql, cnTpForms)
            cmdBank.Fill(dsBank, "ShiftDetails")

            Dim dsEmptyAttendance As New DataSet
            ' Style 103 turns each date into dd/mm/yyyy text, so rows match on calendar day
            ' whatever the time. The parameter is sent as a string, so its conversion only keeps
            ' its first ten characters, and rows match only when mskDate holds the date as
            ' dd/mm/yyyy. An employee gets one row per punch, each joined to that day's shift
            ' details.
            StrSql = "Select A.EmployeeID,A.AttendanceDate As AttDate,A.AttendanceStatus,A.AttendanceTime,B.* From [Daily Attendance] A Inner Join (Select EmployeeID,ShiftID,RotationID,Branch,Designation,Department,Category,AttendanceDate,ShiftName From [Employee Daily Attendance Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103)) B On  Convert(nvarchar(10),A.AttendanceDate,103)=COnvert(nvarchar(10),B.AttendanceDate,103) And A.EmployeeID=B.EmployeeID Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),A.AttendanceDate,103)= Convert(nvarchar(10),@AttendanceDate,103) Order By A.EmployeeID"
            CheckDatabaseConnection()
            Dim cmdEmptyAttendance As New SqlDataAdapter(StrSql, cnTpForms)
            cmdEmptyAttendance.SelectCommand.Parameters.AddWithValue("@AttendanceDate", mskDate.Text)
            cmdEmptyAttendance.Fill(dsEmptyAttendance, "AttendanceDetails")

            ' Clears data only, from column 5 across NonEmptyRowCount rows. Columns 0 to 4 keep
            ' their values, so NonEmptyRowCount still counts the employee rows in the loop below.
            sprAttendanceEntry_Sheet1.ClearRange(0, 5, sprAttendanceEntry_Sheet1.NonEmptyRowCount, sprAttendanceEntry_Sheet1.ColumnCount, True)

            For inti = 0 To sprAttendanceEntry_Sheet1.NonEmptyRowCount - 1
                ' The filter compares EmployeeID as a number. A blank or non-numeric column 0
                ' raises an error and ends the whole load through ErrHand. The same filter runs
                ' again for the count and for each row.
                If dsEmptyAttendance.Tables(0).Select("EmployeeID=" & sprAttendanceEntry_Sheet1.Cells(inti, 0).Text.ToString & "").Length > 0 Then
                    For j = 0 To dsEmptyAttendance.Tables(0).Select("EmployeeID=" & sprAttendanceEntry_Sheet1.Cells(inti, 0).Text.ToString & "").Length - 1
                        ' DoEvents lets the form process input mid-loop. A key press on mskDate
                        ' is ignored until the load ends.
                        Application.DoEvents()
                        With dsEmptyAttendance.Tables(0).Select("EmployeeID=" & sprAttendanceEntry_Sheet1.Cells(inti, 0).Text.ToString & "")(j)
                            ' The first IN punch fills column 8 while it is empty. Every other
                            ' punch overwrites column 9, so column 9 ends with the last such row
                            ' processed.
                            If .Item("AttendanceStatus") = "IN" And Trim(sprAttendanceEntry_Sheet1.Cells(inti, 8).Text) = "" Then
                                sprAttendanceEntry_Sheet1.Cells(inti, 8).Value = .Item("AttendanceTime")
                            Else
                                sprAttendanceEntry_Sheet1.Cells(inti, 9).Value = .Item("AttendanceTime")
                            End If
                            ' These come from the joined daily-details row, so each punch row for
                            ' the employee writes them again.
                            sprAttendanceEntry_Sheet1.Cells(inti, 5).Text = .Item("ShiftName").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 10).Text = .Item("ShiftID")
                            sprAttendanceEntry_Sheet1.Cells(inti, 11).Text = .Item("RotationID")
                            sprAttendanceEntry_Sheet1.Cells(inti, 12).Text = .Item("Branch").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 13).Text = .Item("Designation").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 14).Text = .Item("Department").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 15).Text = .Item("Category").ToString

                            ' With no shift master row for this ShiftID and branch, columns 6 and
                            ' 7 stay cleared.
                            If dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'").Length > 0 Then
                                sprAttendanceEntry_Sheet1.Cells(inti, 6).Value = dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("InTime")
                                sprAttendanceEntry_Sheet1.Cells(inti, 7).Value = dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("OutTime")
                            End If
                        End With
                    Next
                Else
                    ' No punches for this date, so LoadShiftDetails writes columns 10 to 12 from
                    ' the rotation history. An empty column 10 afterwards means it found no
                    ' rotation, and the master lookup is skipped.
                    Call LoadShiftDetails(inti)
                    If Trim(sprAttendanceEntry_Sheet1.Cells(inti, 10).Text) <> "" Then
                        If dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'").Length > 0 Then
                            sprAttendanceEntry_Sheet1.Cells(inti, 6).Value = dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("InTime")
                            sprAttendanceEntry_Sheet1.Cells(inti, 7).Value = dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("OutTime")
                            ' A DBNull ShiftName becomes an empty string.
                            sprAttendanceEntry_Sheet1.Cells(inti, 5).Text = IIf(IsDBNull(dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("ShiftName")), "", dsBank.Tables(0).Select("ShiftID=" & sprAttendanceEntry_Sheet1.Cells(inti, 10).Text.ToString & " And BranchName='" & sprAttendanceEntry_Sheet1.Cells(inti, 12).Text & "'")(0).Item("ShiftName"))
                        End If

                    End If
                    ' Column 15 takes the Class column here, while the punch path fills it from
                    ' Category.
                    If dsEmployeeeList.Tables(0).Select("EmployeeId=" & sprAttendanceEntry_Sheet1.Cells(inti, 0).Text.ToString & "").Length > 0 Then
                        With dsEmployeeeList.Tables(0).Select("EmployeeId=" & sprAttendanceEntry_Sheet1.Cells(inti, 0).Text.ToString & "")(0)
                            sprAttendanceEntry_Sheet1.Cells(inti, 13).Text = .Item("Designation").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 14).Text = .Item("Department").ToString
                            sprAttendanceEntry_Sheet1.Cells(inti, 15).Text = .Item("Class").ToString
                        End With
                    End If
                End If
            Next
        End If

' Common exit for success, invalid date and errors.
ExitEloop:
        blnLoadingAttendance = False
        Me.Cursor = Cursors.Default
        Exit Sub

ErrHand:
        Call LogError(Err.Description, "frmManualAttendanceEntry - mskDate_KeyPress", True)
        Resume ExitEloop

    End Sub

    ''' <summary>
    ''' Works out shift ID, rotation ID and branch for one grid row on the date in mskDate, and
    ''' writes them to columns 10, 11 and 12. When the query returns no rows, nothing is written.
    ''' </summary>
    Private Sub LoadShiftDetails(ByVal introw As Integer)

        On Error GoTo ErrHand
        Dim cmdBank As New SqlCommand
        Dim dtrBank As SqlDataReader
        Dim shiftDay, k, RowNo As Short
        Dim i As Short
        Dim j As Short
        Dim rstRotation As DataSet = New DataSet
        Dim rotationdate, fromDate, adjDate, toDate As Date
        Dim dtPayDate As Date
        Dim shiftid As Short
        Dim BranchName As String = ""

        rstRotation.Clear()

        ' The caller has already checked the text with IsDate before this runs.
        dtPayDate = DateValue(mskDate.Text)
        ' For each of the employee's rotations, R finds the latest RDate on or before the pay
        ' date. S adds that date's CurrentShift and the RotationMaster settings. The result lists
        ' each RotationDetails slot of those rotations, newest rotation first, then by SrNo. So
        ' Rows(0) carries the rotation settings, and Rows(RowNo - 1) is slot RowNo of that
        ' rotation.
        StrSql = "Select Rotation.RotationID, Rotation.RotationDate, Rotation.RotationType," & _
        "Rotation.RotationPeriod, Rotation.NoOfShift, " & _
        " Rotation.CurrentShift, Shift.ShiftID, Shift.FomDate, Shift.Todate, Shift.SrNo,Shift.Branch From RotationDetails as Shift Left Outer Join " & _
                 " (Select R.* , S.DeductorAssesseeNo, S.RotationType, S.RotationPeriod,S.NoOfShift, S.CurrentShift From " & _
                 " (Select RotationID , Max(RDate) RotationDate From dbo.EmployeeShiftDetails as P Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And EmployeeID = @EmployeeID And Convert(datetime,RDate,103) <= convert(datetime,@PayDate,103) Group By RotationID) as R Left Outer Join " & _
                 "(Select A.DeductorAssesseeNo, B.RotationID, B.RotationDate,B.CurrentShift, A.RotationType, " & _
                 " A.RotationPeriod, A.NoOfShift From dbo.RotationMaster as A Right Outer Join(Select RotationID, CurrentShift , Max(RDate) RotationDate  From dbo.EmployeeShiftDetails  Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And EmployeeID = @EmployeeID And Convert(datetime,RDate ,103) <= convert(datetime,@PayDate,103) Group By RotationID, CurrentShift) as B on A.RotationID = B.RotationID) as S on R.RotationID = S.RotationID and R.RotationDate = S.RotationDate " & _
                 " ) as Rotation on Shift.DeductorAssesseeNo = Rotation.DeductorAssesseeNo And " & _
                 " Rotation.RotationID = Shift.RotationID Where(Shift.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And Shift.RotationID is NOT NULL And Rotation.RotationID IS NOT NULL Order By " & _
                 " Rotation.RotationDate Desc, Rotation.RotationID,Shift.SrNo"

        CheckDatabaseConnection()

        Dim daRotation As SqlDataAdapter = New SqlDataAdapter(StrSql, cnTpForms)
        daRotation.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprAttendanceEntry_Sheet1.Cells(introw, 0).Text.ToString)
        ' The server converts @PayDate with style 103, which is day-first. dtPayDate.ToString uses
        ' the local format, so the local format must also be day-first.
        daRotation.SelectCommand.Parameters.AddWithValue("@PayDate", dtPayDate.ToString)
        daRotation.Fill(rstRotation)

        ' Zero rows means no rotation history up to this date.
        If IIf(IsDBNull(rstRotation.Tables(0).Rows.Count), 0, rstRotation.Tables(0).Rows.Count) > 0 Then
            ' NoOfShift of 2 or more needs the slot worked out. Null, 0 or 1 falls to the Else
            ' branch, which uses the first row directly.
            If IIf(IsDBNull(rstRotation.Tables(0).Rows(0).Item("NoOfShift")), 0, (rstRotation.Tables(0).Rows(0).Item("NoOfShift"))) > 1 Then
                ' Type 1 steps through slots by elapsed periods from the rotation date. Type 2
                ' picks the slot whose date range covers the pay date. Any other value leaves
                ' shiftid at 0 and BranchName empty, and those are written below.
                Select Case rstRotation.Tables(0).Rows(0).Item("RotationType")
                    Case 1
                        Select Case rstRotation.Tables(0).Rows(0).Item("RotationPeriod")
                            Case 0 'Weekly Interval
                                ' Snaps to the week start given by intWeekstartFrom, using
                                ' DayOfWeek where Sunday is 0. Example: Wednesday the 10th (3)
                                ' with intWeekstartFrom 1 gives 10 - 3 + 1, which is Monday the
                                ' 8th.
                                fromDate = dtPayDate.AddDays(-dtPayDate.DayOfWeek + intWeekstartFrom)
                                shiftDay = Val(rstRotation.Tables(0).Rows(0).Item("NoOfShift"))
                                rotationdate = rstRotation.Tables(0).Rows(0).Item("RotationDate")
                                adjDate = rotationdate.AddDays(-rotationdate.DayOfWeek + intWeekstartFrom)
                                ' CurrentShift is the 1-based slot active at the rotation date.
                                ' Each failed test moves RowNo to the next slot, wrapping from
                                ' shiftDay back to 1.
                                RowNo = rstRotation.Tables(0).Rows(0).Item("CurrentShift")
                                ' Example: 3 shifts, CurrentShift 2, 28 days between the snapped
                                ' weeks. For j 0 the test is 28 Mod 21 = 7, so RowNo becomes 3.
                                ' For j 1 the test is 21 Mod 21 = 0, so slot 3 is chosen.
                                For j = 0 To shiftDay - 1
                                    If (DateAndTime.DateDiff(DateInterval.Day, adjDate.AddDays(7 * j), fromDate, FirstDayOfWeek.Sunday, _
                                    FirstWeekOfYear.Jan1) Mod (7 * shiftDay)) = 0 Then
                                        shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                        BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                        Exit For
                                    Else
                                        If RowNo = shiftDay Then
                                            RowNo = 1
                                        Else
                                            RowNo = RowNo + 1
                                        End If
                                    End If
                                Next
                            Case 1 '2 Week
                                rotationdate = rstRotation.Tables(0).Rows(0).Item("RotationDate")
                                shiftDay = Val(rstRotation.Tables(0).Rows(0).Item("NoOfShift"))
                                ' Half-month anchoring. The 20th maps to the 16th and the 9th maps
                                ' to the 1st. toDate is snapped the same way below.
                                If rotationdate.Day >= 16 Then
                                    adjDate = rotationdate.AddDays(-(rotationdate.Day - 16))
                                Else
                                    adjDate = rotationdate.AddDays(-rotationdate.Day + 1)
                                End If

                                If dtPayDate.Day >= 16 Then
                                    toDate = dtPayDate.AddDays(-(dtPayDate.Day - 16))
                                Else
                                    toDate = dtPayDate.AddDays(-dtPayDate.Day + 1)
                                End If
                                ' Each test takes the slot when any of three holds: the day gap
                                ' falls in the last 15 days of a shiftDay*15 cycle, the two dates
                                ' are equal, or the gap is an exact multiple of the cycle. The
                                ' first test allows for half-months of unequal length.
                                RowNo = rstRotation.Tables(0).Rows(0).Item("CurrentShift")
                                j = 0
                                fromDate = adjDate
                                ' From a 1st, fromDate moves 15 days to the 16th. From a 16th, it
                                ' moves to the 1st of the next month. Example: 2 shifts, both
                                ' dates snapped to 1 Jan and 1 Feb. For j 0 the gap is 31 and 31
                                ' Mod 30 = 1, so nothing matches and fromDate becomes 16 Jan with
                                ' RowNo 2. For j 1 the gap is 16 and 30 - 16 = 14, which is under
                                ' 15, so slot 2 is chosen.
                                Do While j < shiftDay
                                    If fromDate.Day = 1 Then
                                        If (shiftDay * 15) - (DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, _
                                         FirstWeekOfYear.Jan1) Mod (shiftDay * 15)) < 15 Or Format(fromDate, "dd/MM/yyyy") = Format(toDate, "dd/MM/yyyy") Or _
                                        DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (shiftDay * 15) = 0 Then
                                            shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                            BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                            Exit Do
                                        Else
                                            fromDate = fromDate.AddDays(15)
                                            If RowNo = shiftDay Then
                                                RowNo = 1
                                            Else
                                                RowNo = RowNo + 1
                                            End If
                                            j = j + 1
                                        End If
                                    Else
                                        If (shiftDay * 15) - (DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, _
                                         FirstWeekOfYear.Jan1) Mod (shiftDay * 15)) < 15 Or Format(fromDate, "dd/MM/yyyy") = Format(toDate, "dd/MM/yyyy") Or _
                                        DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (shiftDay * 15) = 0 Then
                                            shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                            BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                            Exit Do
                                        Else
                                            fromDate = fromDate.AddMonths(1).AddDays(-fromDate.Day + 1)
                                            If RowNo = shiftDay Then
                                                RowNo = 1
                                            Else
                                                RowNo = RowNo + 1
                                            End If
                                            j = j + 1
                                        End If
                                    End If
                                Loop
                            Case 2 'Monthly Rotation
                                rotationdate = rstRotation.Tables(0).Rows(0).Item("RotationDate")
                                shiftDay = Val(rstRotation.Tables(0).Rows(0).Item("NoOfShift"))
                                adjDate = rotationdate.AddDays(-rotationdate.Day + 1)
                                toDate = dtPayDate.AddDays(-dtPayDate.Day + 1)
                                ' Example: 3 shifts, rotation in March with CurrentShift 1, pay
                                ' date in May. For j 0, 2 Mod 3 is not 0, so RowNo becomes 2. For
                                ' j 1, April to May gives 1, so RowNo becomes 3. For j 2 the gap
                                ' is 0, so slot 3 is chosen.
                                RowNo = rstRotation.Tables(0).Rows(0).Item("CurrentShift")
                                j = 0
                                fromDate = adjDate
                                Do While j < shiftDay
                                    ' Whole months from the rotation month to the pay month are
                                    ' counted. A multiple of NoOfShift selects the current RowNo.
                                    ' At most NoOfShift offsets are tried.
                                    If (DateAndTime.DateDiff(DateInterval.Month, fromDate.AddMonths(1 * j), toDate, FirstDayOfWeek.Sunday, _
                                    FirstWeekOfYear.Jan1) Mod (shiftDay * 1)) = 0 Then
                                        shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                        BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                        Exit Do
                                    Else
                                        If RowNo = shiftDay Then
                                            RowNo = 1
                                        Else
                                            RowNo = RowNo + 1
                                        End If
                                    End If
                                    j = j + 1
                                Loop
                            Case 3
                                rotationdate = rstRotation.Tables(0).Rows(0).Item("RotationDate")
                                shiftDay = Val(rstRotation.Tables(0).Rows(0).Item("NoOfShift"))
                                ' Ten-day anchoring. The 15th maps to the 11th, the 25th to the
                                ' 21st, and the 5th to the 1st.
                                If rotationdate.Day >= 11 And rotationdate.Day < 21 Then
                                    adjDate = rotationdate.AddDays(-(rotationdate.Day - 11))
                                ElseIf rotationdate.Day >= 21 Then
                                    adjDate = rotationdate.AddDays(-(rotationdate.Day - 21))
                                Else
                                    adjDate = rotationdate.AddDays(-rotationdate.Day + 1)
                                End If

                                If dtPayDate.Day >= 11 And dtPayDate.Day < 21 Then
                                    toDate = dtPayDate.AddDays(-(dtPayDate.Day - 11))
                                ElseIf dtPayDate.Day >= 21 Then
                                    toDate = dtPayDate.AddDays(-(dtPayDate.Day - 21))
                                Else
                                    toDate = dtPayDate.AddDays(-dtPayDate.Day + 1)
                                End If
                                ' The same three-part test as the half-month case, with 10-day
                                ' periods in a shiftDay*10 cycle. When the snapped dates are
                                ' equal, CurrentShift is taken on the first pass.
                                RowNo = rstRotation.Tables(0).Rows(0).Item("CurrentShift")
                                j = 0
                                fromDate = adjDate
                                ' From a 1st or 11th, fromDate moves 10 days. From a 21st, it
                                ' moves to the 1st of the next month, so the last period of a
                                ' month absorbs its extra days.
                                Do While j < shiftDay
                                    If fromDate.Day = 1 Or fromDate.Day = 11 Then
                                        If (shiftDay * 10) - (DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, _
                                         FirstWeekOfYear.Jan1) Mod (shiftDay * 10)) < 10 Or Format(fromDate, "dd/MM/yyyy") = Format(toDate, "dd/MM/yyyy") Or _
                                        DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (shiftDay * 10) = 0 Then
                                            shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                            BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                            Exit Do
                                        Else
                                            fromDate = fromDate.AddDays(10)
                                            If RowNo = shiftDay Then
                                                RowNo = 1
                                            Else
                                                RowNo = RowNo + 1
                                            End If
                                            j = j + 1
                                        End If
                                    Else
                                        If (shiftDay * 10) - (DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, _
                                         FirstWeekOfYear.Jan1) Mod (shiftDay * 10)) < 10 Or Format(fromDate, "dd/MM/yyyy") = Format(toDate, "dd/MM/yyyy") Or _
                                        DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod (shiftDay * 10) = 0 Then
                                            shiftid = rstRotation.Tables(0).Rows(RowNo - 1).Item("ShiftID")
                                            BranchName = rstRotation.Tables(0).Rows(RowNo - 1).Item("Branch")
                                            Exit Do
                                        Else
                                            fromDate = fromDate.AddMonths(1).AddDays(-fromDate.Day + 1)
                                            If RowNo = shiftDay Then
                                                RowNo = 1
                                            Else
                                                RowNo = RowNo + 1
                                            End If
                                            j = j + 1
                                        End If
                                    End If
                                Loop
                        End Select

                    Case 2
                        ' The first slot whose FomDate to ToDate range covers the pay date wins. A
                        ' null ToDate is treated as open up to the pay date.
                        For i = 0 To rstRotation.Tables(0).Rows.Count - 1
                            ' Formatting to dd/MM/yyyy and assigning back to a Date drops the time
                            ' of day. The text is read back with the current culture, so a
                            ' day-first culture is assumed.
                            fromDate = Format(rstRotation.Tables(0).Rows(i).Item("FomDate"), "dd/MM/yyyy")
                            If IsDBNull(rstRotation.Tables(0).Rows(i).Item("ToDate")) = True Then
                                toDate = Format(dtPayDate, "dd/MM/yyyy")
                            Else
                                toDate = Format(rstRotation.Tables(0).Rows(i).Item("ToDate"), "dd/MM/yyyy")
                            End If

                            dtPayDate = Format(dtPayDate, "dd/MM/yyyy")
                            If dtPayDate >= fromDate And dtPayDate <= toDate Then
                                shiftid = rstRotation.Tables(0).Rows(i).Item("ShiftID")
                                BranchName = rstRotation.Tables(0).Rows(i).Item("Branch")
                                Exit For
                            End If
                        Next

                End Select

                ' If no period test or date range matched, shiftid is still 0 and BranchName
                ' empty, and those values are written.
                sprAttendanceEntry_Sheet1.Cells(introw, 11).Text = rstRotation.Tables(0).Rows(0).Item("RotationID").ToString
                sprAttendanceEntry_Sheet1.Cells(introw, 10).Text = shiftid
                sprAttendanceEntry_Sheet1.Cells(introw, 12).Text = BranchName
            Else
                ' Single-shift rotation: the first row's shift and branch apply on any date.
                sprAttendanceEntry_Sheet1.Cells(introw, 10).Text = rstRotation.Tables(0).Rows(0).Item("ShiftID")
                sprAttendanceEntry_Sheet1.Cells(introw, 12).Text = rstRotation.Tables(0).Rows(0).Item("Branch")
                sprAttendanceEntry_Sheet1.Cells(introw, 11).Text = rstRotation.Tables(0).Rows(0).Item("RotationID").ToString
            End If
        End If

' Shared exit for normal completion and for errors resumed from ErrHand.
ExitEloop:
        StrSql = Nothing
        If IsNothing(dtrBank) = False Then
            dtrBank.Close()
        End If
        Exit Sub
' The error is logged and handled here, so it does not reach the caller's handler, and the
' caller's loop goes on to the next grid row.
ErrHand:
        Call LogError(Err.Description, "frmManualAttendanceEntry - LoadShiftDetails", True)
        Resume ExitEloop
    End Sub

End Class
