' Belongs to the attendance register form. It imports a punch text file in blocks that each start
' with a "FROM :" header. For every block it loads each employee's shift-rotation history from SQL
' Server into a DataSet. For each IN line it works out which rotation position applies on the
' block's From date, stepping weekly, fortnightly, monthly or in ten-day steps from the employee's
' latest rotation record. Two event handlers finish the file: the recalculation checkbox checks
' the user's rights and re-runs the date or result view, and the hide-column menu appends the
' selected grid columns to a comma-separated list.
Imports System.IO
Imports TaxPro
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens if the dialog is cancelled. Otherwise the whole file is read into memory and
    ''' scanned line by line. Each "FROM :" header drives one database query and one pass over the
    ''' detail lines below it.
    ''' </summary>
    Private Sub ImportFromTextFile()
        Dim OFDlg As New OpenFileDialog
        If OFDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            Dim strReader() As Object
            Dim i, j, l As Integer
            Dim strEmpID As String
            Dim strDate, strInOut, strInOutTime() As Object
            Dim sdatFromDateDetailsFile, sdatToDateDetailsFile As Date
            Dim conDeudctorName As SqlDataAdapter
            Dim dtRotationType, dtRotationPeriod As Object

            ' ReadAllLines returns a String array, which is stored in an Object array. Every later
            ' string test on these lines therefore goes through late binding.
            strReader = File.ReadAllLines(OFDlg.FileName)
            Dim dtFromdate, dtTodate, dtAtteandenceAauto, dtFromDate1, dtFromdates, dtAtteandenceRecal As Date
            conDeudctorName = New SqlDataAdapter
            Dim uptDtaset As New DataSet
            For i = 0 To strReader.Length - 1
                ' Only headers beginning with "FROM :", in any letter case, start a block. All
                ' other lines at this level are skipped, and the inner loop reads the detail lines
                ' directly.
                If UCase(Strings.Left(strReader(i), 6)) = "FROM :" Then
                    ' The query runs again for each "FROM :" block, with that block's To date as
                    ' the cutoff.
                    uptDtaset.Tables.Clear()
                    If uptDtaset.Tables.Count = 0 Then
                        strDate = Split(strReader(i), ":")
                        ' Splitting on colons puts the From date at the start of the second piece
                        ' and the To date at the start of the third. Only the first 12 characters
                        ' of each piece are trimmed and parsed. A header with fewer than two
                        ' colons, or an unparseable date, throws here.
                        dtFromdate = DateValue(Trim(Strings.Left(strDate(1), 12)))
                        dtTodate = DateValue(Trim(Strings.Left(strDate(2), 12)))
                        ' One row is returned per shift-detail record of the current deductor
                        ' assessee dated on or before the block's To date. Each row carries that
                        ' record's rotation details, the rotation master's NoOfShift, RotationType
                        ' and RotationPeriod, and the employee's info for intDeductorId. The rows
                        ' are ordered by EmpID and then newest RDate first, so row 0 of any
                        ' per-employee Select below is that employee's latest assignment.
                        StrSql = "Select M.EmpID,M.Branch,M.Designation,M.Department,M.Class,T.* From [EmployeeInfo] M INNER JOIN " & _
                                  "(Select S.NoOfShift,S.RotationType,S.RotationPeriod,T.* From  [RotationMaster] S INNER JOIN " & _
                                  "(Select A.Branch,A.ShiftID,A.RotationID,A.FomDate,A.ToDate, A.SrNo, B.CurrentShift,B.RDate,B.EmployeeID From [RotationDetails] A RIGHT JOIN " & _
                                  "(Select R.RotationID, R.CurrentShift,R.RDate,R.EmployeeID From [EmployeeShiftDetails] R Where R.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And COnvert(nvarchar(10),R.RDate,112)<='" & Format(dtTodate, "yyyyMMdd") & "') B " & _
                                  "On A.RotationID =B.RotationID  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) T On S.RotationID=T.RotationID Where S.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") T  " & _
                                  "On M.EmployeeID=T.EmployeeID And M.DeductorID=" & intDeductorId.ToString & " Order By M.EmpID,RDate DESC"
                        CheckDatabaseConnection()
                        Dim cmdattendance As New SqlDataAdapter(StrSql, cnTpForms)
                        ' The tables were cleared just above, so "ShiftDetails" is always
                        ' Tables(0), which every Select below reads.
                        cmdattendance.Fill(uptDtaset, "ShiftDetails")

                    End If
                    ' Detail lines start seven lines after the header. The loop stops at an
                    ' empty line or at the end of the file.
                    Dim len As Integer = 7
                    l = i + len
                    Do While l < strReader.Length AndAlso strReader(l) <> ""
                        ' Only lines starting with "IN" are processed. Other non-empty lines, such
                        ' as the employee line and the line after IN, are passed over by the
                        ' increment at the bottom of the loop.
                        If UCase(Strings.Left(strReader(l), 2)) = "IN" Then
                            ' Both working dates are set to the header's From date. Row filtering
                            ' and every period anchor below are therefore based on the From date,
                            ' not the To date.
                            sdatToDateDetailsFile = dtFromdate
                            sdatFromDateDetailsFile = sdatToDateDetailsFile
                            ' The employee ID is taken as the first space-separated token of the
                            ' line just above the IN line.
                            strDate = Split(strReader(l - 1), " ")
                            strEmpID = Trim(strDate(0))
                            strInOutTime = Split(strReader(l), Space(1))
                            ' This reads the line after IN, so an IN line is expected to have a
                            ' following line in the file.
                            strInOut = Split(strReader(l + 1), Space(1))
                            For k As Integer = 3 To strInOutTime.Length - 1
                                If Trim(strInOutTime(k)) <> "" Then
                                    Dim chec As Boolean = IsNumeric(strInOutTime(k))
                                End If
                            Next
                            ' If the employee has no rotation row dated on or before the From
                            ' date, the IN line is skipped without any lookup.
                            If uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And Rdate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC").Length > 0 Then
                                ' NoOfShift above 1 means a rotating schedule whose position must
                                ' be worked out. Otherwise the latest row's shift is used
                                ' directly, in the Else branch below.
                                If uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And Rdate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0).Item("NoOfShift") > 1 Then
                                    dtRotationType = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And Rdate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0)("RotationType")
                                    ' Only RotationType 1 has rotation logic here. RotationPeriod
                                    ' then chooses the step: 0 is weekly, 1 fortnightly, 2 monthly
                                    ' and 3 ten-day, as the date arithmetic in each branch shows.
                                    If dtRotationType = 1 Then
                                        dtRotationPeriod = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0)("RotationPeriod")
                                        If dtRotationPeriod = 0 Then
                                            ' Snaps the header's From date to the start of its
                                            ' week. With DayOfWeek counted Sunday = 0, a Wednesday
                                            ' (3) and intWeekstartFrom = 1 moves back 2 days to
                                            ' Monday. If intWeekstartFrom is greater than
                                            ' DayOfWeek, the date moves back into the previous
                                            ' calendar week.
                                            dtFromDate1 = sdatFromDateDetailsFile.AddDays(-((sdatFromDateDetailsFile.DayOfWeek - intWeekstartFrom + 7) Mod 7))
                                            ' NoOfShift is the cycle length. It is also the number
                                            ' of positions that j wraps through, from 1 to
                                            ' NoOfShift.
                                            Dim dtrotationCount As Integer = Val(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And Rdate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0)("NoOfShift"))
                                            dtFromdates = CDate(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0)("RDate"))
                                            ' The latest RDate is snapped to its week start with
                                            ' the same formula used for the header date. The two
                                            ' anchors then differ by a whole number of weeks, and
                                            ' because the filter keeps RDate at or before the From
                                            ' date, that number is not negative.
                                            dtAtteandenceRecal = dtFromdates.AddDays(-((dtFromdates.DayOfWeek - intWeekstartFrom + 7) Mod 7))
                                            ' j starts at the position recorded on the latest row.
                                            ' Each week stepped forward moves it one position on,
                                            ' wrapping from NoOfShift back to 1.
                                            j = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("CurrentShift")
                                            Dim cntrAties As Integer = 0

                                            While cntrAties <= dtrotationCount - 1
                                                ' A match occurs when the header's week lies a whole
                                                ' number of cycles from the shifted anchor. For
                                                ' example, with NoOfShift 3 and anchors 14 days
                                                ' apart: step 0 gives 14 Mod 21 = 14, step 1 gives
                                                ' 7, and step 2 gives 0, which matches with j
                                                ' advanced twice from CurrentShift.
                                                If DateDiff(DateInterval.Day, dtAtteandenceRecal.AddDays(7 * cntrAties), dtFromDate1) Mod (dtrotationCount * 7) = 0 Then
                                                    ' j - 1 indexes the employee's filtered rows, newest
                                                    ' first, not a shift number. The employee must
                                                    ' therefore have at least j rows on or before the
                                                    ' From date, or this throws.
                                                    Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                    Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                    Exit While
                                                End If
                                                If j = dtrotationCount Then
                                                    j = 1
                                                Else
                                                    j = j + 1
                                                End If
                                                cntrAties = cntrAties + 1
                                            End While
                                        ElseIf dtRotationPeriod = 1 Then
                                            ' The fortnightly branch anchors both the latest RDate
                                            ' and the header date to the 1st or the 16th. It then
                                            ' steps the RDate anchor forward one half-month at a
                                            ' time.
                                            dtFromdates = CDate(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate <='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("RDate"))
                                            Dim intRotationCount As Integer = Val(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("NoOfShift"))
                                            ' Fortnight anchors are the 1st and the 16th. For
                                            ' example, the 20th becomes the 16th (20 - 4) and the
                                            ' 9th becomes the 1st (9 - 8).
                                            If dtFromdates.Day >= 16 Then
                                                dtAtteandenceAauto = dtFromdates.AddDays(-(dtFromdates.Day - 16))
                                            Else
                                                dtAtteandenceAauto = dtFromdates.AddDays(-dtFromdates.Day + 1)
                                            End If
                                            If sdatFromDateDetailsFile.Day >= 16 Then
                                                dtFromDate1 = sdatFromDateDetailsFile.AddDays(-(sdatFromDateDetailsFile.Day - 16))
                                            Else
                                                dtFromDate1 = sdatFromDateDetailsFile.AddDays(-sdatFromDateDetailsFile.Day + 1)
                                            End If
                                            j = CInt(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0).Item("CurrentShift"))
                                            Dim cntrAties = 0
                                            ' At most NoOfShift steps are tried. If none match,
                                            ' the loop ends without picking a row.
                                            While cntrAties < intRotationCount
                                                ' From a 1st the next half starts 15 days later, on
                                                ' the 16th. From a 16th the next half starts on the
                                                ' 1st of the following month, as in the Else branch.
                                                ' This keeps the anchors on the calendar halves even
                                                ' though month lengths vary.
                                                If dtAtteandenceAauto.Day = 1 Then
                                                    ' A match is any of three cases: the anchors are the
                                                    ' same date, the day gap is an exact multiple of
                                                    ' NoOfShift*15, or the remainder falls in the last
                                                    ' 15 days of that cycle. The last case absorbs 28 to
                                                    ' 31 day months. For example, with NoOfShift 2,
                                                    ' anchors on the 1st and 16th of the same month are
                                                    ' 15 days apart, so 30 - 15 = 15 does not match; a
                                                    ' gap of 16 gives 30 - 16 = 14, which matches.
                                                    If (intRotationCount * 15) - (DateDiff(DateInterval.Day, dtAtteandenceAauto, dtFromDate1) Mod (intRotationCount * 15)) < 15 Or Format(dtAtteandenceAauto, "dd/MM/yyyy") = Format(dtFromDate1, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtAtteandenceAauto, dtFromDate1) Mod (intRotationCount * 15) = 0 Then
                                                        Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                        Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                        Exit While
                                                    End If
                                                    dtAtteandenceAauto = dtAtteandenceAauto.AddDays(15)
                                                    If j = intRotationCount Then
                                                        j = 1
                                                    Else
                                                        j = j + 1
                                                    End If
                                                    cntrAties = cntrAties + 1
                                                Else
                                                    If (intRotationCount * 15) - (DateDiff(DateInterval.Day, dtAtteandenceAauto, dtFromDate1) Mod (intRotationCount * 15)) < 15 Or Format(dtAtteandenceAauto, "dd/MM/yyyy") = Format(dtFromDate1, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtAtteandenceAauto, dtFromDate1) Mod (intRotationCount * 15) = 0 Then
                                                        Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                        Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                        Exit While
                                                    Else
                                                        ' Moving from a 16th to the 1st of the next month is
                                                        ' done by adding one month and then subtracting (Day
                                                        ' - 1) days.
                                                        dtAtteandenceAauto = dtAtteandenceAauto.AddMonths(1).AddDays(-dtAtteandenceAauto.Day + 1)
                                                        If j = intRotationCount Then
                                                            j = 1
                                                        Else
                                                            j = j + 1
                                                        End If
                                                        cntrAties = cntrAties + 1
                                                    End If
                                                End If
                                            End While
                                        ElseIf dtRotationPeriod = 2 Then
                                            ' Monthly rotation compares only calendar months, so
                                            ' both the header date and the latest RDate are moved
                                            ' to the 1st of their month.
                                            dtFromDate1 = sdatFromDateDetailsFile.AddDays(-sdatFromDateDetailsFile.Day + 1)
                                            Dim dtrotationCount As Integer = Val(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("NoOfShift"))
                                            dtFromdates = CDate(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("RDate"))
                                            j = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("CurrentShift")
                                            Dim cntrAties As Integer = 0
                                            dtAtteandenceRecal = dtFromdates.AddDays(-dtFromdates.Day + 1)
                                            ' The loop tries each of the NoOfShift positions
                                            ' once in the monthly cycle.
                                            While cntrAties <= dtrotationCount - 1
                                                ' DateDiff by Month counts month boundaries. For
                                                ' example, with NoOfShift 3, RDate in March and a
                                                ' header in July: step 0 gives 4 Mod 3 = 1, and step
                                                ' 1 gives 3 Mod 3 = 0, which matches with j one
                                                ' position past CurrentShift.
                                                If DateDiff(DateInterval.Month, dtAtteandenceRecal.AddMonths(1 * cntrAties), dtFromDate1) Mod (dtrotationCount * 1) = 0 Then
                                                    Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                    Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                    Exit While
                                                End If
                                                ' Positions wrap within 1 to NoOfShift, so after the
                                                ' last shift the next step returns to shift 1.
                                                If j = dtrotationCount Then
                                                    j = 1
                                                Else
                                                    j = j + 1
                                                End If
                                                cntrAties = cntrAties + 1
                                            End While

                                        ElseIf dtRotationPeriod = 3 Then
                                            ' The ten-day branch works like the fortnightly one,
                                            ' but its anchors are the 1st, the 11th and the 21st,
                                            ' and the cycle is NoOfShift*10 days.
                                            dtFromdates = CDate(uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("RDate"))
                                            Dim intRotationCount As Integer = Val(uptDtaset.Tables(0).Select("EmpId='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "Rdate DESC")(0)("NoOfShift"))
                                            ' Ten-day anchors are the 1st, the 11th and the 21st.
                                            ' For example, the 14th becomes the 11th and the 25th
                                            ' becomes the 21st.
                                            If dtFromdates.Day >= 11 And dtFromdates.Day < 21 Then
                                                dtAtteandenceRecal = dtFromdates.AddDays(-(dtFromdates.Day - 11))
                                            ElseIf dtFromdates.Day >= 21 Then
                                                dtAtteandenceRecal = dtFromdates.AddDays(-(dtFromdates.Day - 21))
                                            Else
                                                dtAtteandenceRecal = dtFromdates.AddDays(-dtFromdates.Day + 1)
                                            End If
                                            If sdatFromDateDetailsFile.Day >= 11 And sdatFromDateDetailsFile.Day < 21 Then
                                                dtFromDate1 = sdatFromDateDetailsFile.AddDays(-(sdatFromDateDetailsFile.Day - 11))
                                            ElseIf sdatFromDateDetailsFile.Day >= 21 Then
                                                dtFromDate1 = sdatFromDateDetailsFile.AddDays(-(sdatFromDateDetailsFile.Day - 21))
                                            Else
                                                dtFromDate1 = sdatFromDateDetailsFile.AddDays(-sdatFromDateDetailsFile.Day + 1)
                                            End If
                                            j = uptDtaset.Tables(0).Select("EmpId='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("CurrentShift")
                                            Dim cntrAties = 0
                                            While cntrAties < intRotationCount
                                                ' From a 1st or an 11th the next anchor is 10 days
                                                ' later. From a 21st it is the 1st of the next
                                                ' month, whatever the month's length.
                                                If dtAtteandenceRecal.Day = 1 Or dtAtteandenceRecal.Day = 11 Then
                                                    ' The tolerance test accepts a day-gap remainder
                                                    ' within the last 10 days of the NoOfShift*10 cycle,
                                                    ' as well as an exact multiple or the same date.
                                                    ' This covers the 8 to 11 day last third of a month.
                                                    If (intRotationCount * 10) - (DateDiff(DateInterval.Day, dtAtteandenceRecal, dtFromDate1) Mod (intRotationCount * 10)) < 10 Or Format(dtAtteandenceRecal, "dd/MM/yyyy") = Format(dtFromDate1, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtAtteandenceRecal, dtFromDate1) Mod (intRotationCount * 10) = 0 Then
                                                        Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpId='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                        Dim strBranch As String = uptDtaset.Tables(0).Select("EmpId='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                        Exit While
                                                    End If
                                                    dtAtteandenceRecal = dtAtteandenceRecal.AddDays(10)
                                                    If j = intRotationCount Then
                                                        j = 1
                                                    Else
                                                        j = j + 1
                                                    End If
                                                    cntrAties = cntrAties + 1
                                                Else
                                                    If (intRotationCount * 10) - (DateDiff(DateInterval.Day, dtAtteandenceRecal, dtFromDate1) Mod (intRotationCount * 10)) < 10 Or Format(dtAtteandenceRecal, "dd/MM/yyyy") = Format(dtFromDate1, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, dtAtteandenceRecal, dtFromDate1) Mod (intRotationCount * 10) = 0 Then

                                                        Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("ShiftID")
                                                        Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(j - 1)("Branch")
                                                        Exit While
                                                    Else
                                                        ' This moves from a 21st to the 1st of the following
                                                        ' month.
                                                        dtAtteandenceRecal = dtAtteandenceRecal.AddMonths(1).AddDays(-dtAtteandenceRecal.Day + 1)
                                                        If j = intRotationCount Then
                                                            j = 1
                                                        Else
                                                            j = j + 1
                                                        End If
                                                        cntrAties = cntrAties + 1
                                                    End If
                                                End If
                                            End While
                                        End If

                                    ElseIf dtRotationType = 2 Then

                                    End If
                                    ' The rotation ID always comes from the newest row, whichever
                                    ' position the loop picked. It is converted to a string and
                                    ' then back to Integer on assignment.
                                    Dim intRotationID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("RotationID").ToString()


                                Else
                                    ' A single-shift employee has no cycle. The shift, branch and
                                    ' rotation ID are taken straight from the newest row on or
                                    ' before the From date.
                                    Dim intShiftID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("ShiftID")
                                    Dim strBranch As String = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("Branch")
                                    Dim intRotationID As Integer = uptDtaset.Tables(0).Select("EmpID='" & strEmpID & "' And RDate<='" & DateValue(sdatToDateDetailsFile) & "'", "RDate DESC")(0)("RotationID").ToString()
                                End If
                            End If
                        End If

                        ' The loop advances one line at a time, so the employee line and the line
                        ' after IN are also visited. They are passed over because they do not
                        ' start with "IN".
                        l = l + 1
                    Loop
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the checking action does anything; unchecking the box runs nothing.
    ''' </summary>
    Private Sub chkRecalculatedAttendance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecalculatedAttendance.Click
        Dim MyEvent As KeyPressEventArgs

        If chkRecalculatedAttendance.Checked = True Then
            ' A read-only user without admin level is warned and the box is unchecked again. The
            ' Exit Sub then keeps the refresh below from running.
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user contact your administrator.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                chkRecalculatedAttendance.Checked = False
                Exit Sub
            End If
            ' Attendance type 0 refreshes through the date box's Enter-key path. Any other type
            ' re-runs the show-result button handler with the same sender and arguments.
            If cboAttendanceTYPE.SelectedIndex = 0 Then
                ' A synthetic carriage-return key press is passed to mskAttenDate_KeyPress, as if
                ' the user had pressed Enter in the date box.
                MyEvent = New KeyPressEventArgs(vbCr)
                Call mskAttenDate_KeyPress(sender, MyEvent)
            Else
                butShowResult_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler only records column indices in strHiddenObjects and changes nothing on the sheet
    ''' here. It acts only when sprDatewise has focus.
    ''' </summary>
    Private Sub mnuHideColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideColumn.Click
        Dim lngDataColumn As Integer, i As Integer
        If Me.ActiveControl.Name = "sprDatewise" Then
            ' Only the first selection range is read, so the sheet must have at least one
            ' selection. Further ranges of a multi-selection are ignored.
            lngDataColumn = sprDatewise_Sheet1.GetSelections(0).Column
            For i = lngDataColumn To lngDataColumn + sprDatewise_Sheet1.GetSelections(0).ColumnCount - 1
                ' The indices are joined with commas. For example, an empty list with a selection
                ' starting at column 3 and two columns wide becomes "3,4", and a later selection
                ' of column 7 makes it "3,4,7". Repeated selections can add the same index more
                ' than once.
                If strHiddenObjects = "" Then
                    strHiddenObjects = i.ToString
                Else
                    strHiddenObjects = strHiddenObjects & "," & i.ToString
                End If
            Next
        End If
    End Sub
End Class
