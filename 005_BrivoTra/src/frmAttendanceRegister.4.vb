' Backfills the daily attendance register up to a chosen date and provides hour and minute
' helpers. CheckPreviousAttendance reads the deductor's month-start settings for the financial
' year and works out when the attendance month starts. It then calls
' UpdateDateWiseAttendanceRegister once for each missing day before the selected date. The helpers
' store time as a Double whose fractional digits are minutes, so 1.30 means one hour thirty
' minutes rather than 1.3 hours.
Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    Private Sub CheckPreviousAttendance(dtAttendanceDate As Date)

        Dim sqlCmd As New SqlClient.SqlCommand
        Dim dtMaxAttDate As Date

        Dim dtMonthStartDate As Date
        Dim dtAttDateSelected As Date

        ' The upper bound of the backfill loop is taken from the masked text box, not from the
        ' dtAttendanceDate parameter.
        dtAttDateSelected = Me.mskAttenDate.Text
        StrSql = "Select * From dbo.[Deductor FY Range Info] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And FinancialYear = @FinancialYear"
        CheckDatabaseConnection()
        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        sqlCmd.Parameters.AddWithValue("@FinancialYear", strFY.Substring(0, 4))
        Dim dt As SqlDataReader = sqlCmd.ExecuteReader
        Dim sDay As String
        Dim MonthOf As Byte
        ' If there is no settings row, or a column is null, the day defaults to "01" and MonthOf
        ' to 1, meaning the period starts in the date's own month.
        If dt.Read Then
            sDay = IIf(IsDBNull(dt.Item("MonthStartFrom")), "01", dt.Item("MonthStartFrom"))
            MonthOf = IIf(IsDBNull(dt.Item("MonthOf")), 1, dt.Item("MonthOf"))
        Else
            sDay = "01"
            MonthOf = 1
        End If
        dt.Close()


        ' MonthOf 0 starts the period on sDay of the previous month. The first four characters of
        ' strFY give the year for April to December, and the four at offset 5 give it for February
        ' and March. For example, with sDay "26", MonthOf 0 and a May date, the start is 26/4 of
        ' the first year. January with MonthOf 0 rolls back to December of the first year.
        Select Case DateAndTime.Month(Me.mskAttenDate.Text)
            Case 1
                If MonthOf = 0 Then
                    dtMonthStartDate = CDate(sDay & "/12/" & strFY.Substring(0, 4)).ToString("dd/MM/yyyy")
                Else
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) & "/" & strFY.Substring(5, 4)).ToString("dd/MM/yyyy")
                End If

            Case 2, 3
                If MonthOf = 0 Then
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) - 1 & "/" & strFY.Substring(5, 4)).ToString("dd/MM/yyyy")
                Else
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) & "/" & strFY.Substring(5, 4)).ToString("dd/MM/yyyy")
                End If

            Case 4
                If MonthOf = 0 Then
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) - 1 & "/" & Val(strFY.Substring(0, 4))).ToString("dd/MM/yyyy")
                Else
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) & "/" & strFY.Substring(0, 4)).ToString("dd/MM/yyyy")
                End If

            Case Else
                If MonthOf = 0 Then
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) - 1 & "/" & strFY.Substring(0, 4)).ToString("dd/MM/yyyy")
                Else
                    dtMonthStartDate = CDate(sDay & "/" & DateAndTime.Month(dtAttendanceDate) & "/" & strFY.Substring(0, 4)).ToString("dd/MM/yyyy")
                End If
        End Select

        '------------

        StrSql = "Select Max(AttendanceDate) as MaxAttDate  From dbo.[Daily Attendance Register] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
        CheckDatabaseConnection()
        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        dt = sqlCmd.ExecuteReader
        ' If the register has no rows, Max returns null and dtMaxAttDate keeps its default minimum
        ' value. The check below then raises it to the month start.
        If dt.Read Then
            If Not IsDBNull(dt.Item("MaxAttDate")) Then
                dtMaxAttDate = dt.Item("MaxAttDate")
                dtMaxAttDate = dtMaxAttDate.AddDays(1)
            End If
        Else
            dtMaxAttDate = dtMonthStartDate
        End If

        If dtMaxAttDate < dtMonthStartDate Then
            dtMaxAttDate = dtMonthStartDate
        End If
        dt.Close()
        ' The loop stops before the selected date, so only earlier days are filled, one per call.
        Do While dtMaxAttDate < dtAttDateSelected
            UpdateDateWiseAttendanceRegister(dtMaxAttDate)
            dtMaxAttDate = dtMaxAttDate.AddDays(1)
        Loop

    End Sub
    Private Sub cboDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' A department change repeats the work done when the branch changes.
        cboBranch_SelectedIndexChanged(sender, e)
    End Sub
    Private Function RoundHrtoNearestHr(dblHours As Double) As Double
        Dim IntHour As Integer
        IntHour = Int(dblHours)
        ' The fractional part is read as minutes, and 30 or more rounds up. For example, 7.45
        ' gives 8 and 7.20 gives 7.
        If CInt(dblHours * 100 - IntHour * 100) >= 30 Then
            RoundHrtoNearestHr = IntHour + 1
        Else
            RoundHrtoNearestHr = IIf(IntHour <= 0, 0, IntHour)
        End If

    End Function
    Private Function ConvertMinitsToHour(intMinits As Integer) As Double
        If intMinits = 0 Then
            ConvertMinitsToHour = 0
        ElseIf intMinits < 60 Then
            ConvertMinitsToHour = intMinits / 100
        Else
            ' For 90 minutes, the whole part is 1 and the remainder is 30, giving 1.30. Under 60
            ' minutes, 45 gives 0.45.
            ConvertMinitsToHour = Val(CDbl(Int(intMinits / 60) & ".") + CDbl(CStr(Val(intMinits - Int(intMinits / 60) * 60))) / 100)
        End If
    End Function
    Private Function ConvertHoursToMinits(dblHours As Double) As Integer
        If dblHours = 0 Then
            ConvertHoursToMinits = 0
        Else
            ' This is the inverse of ConvertMinitsToHour: 1.30 becomes 60 + 30 = 90. The sum is
            ' rounded when it is stored in the Integer result.
            ConvertHoursToMinits = Int(dblHours) * 60 + (Math.Round(dblHours, 2) - Int(dblHours)) * 100
        End If
    End Function
    Private Function RoundTotalWorkingHrs(dblHrs As Double) As Double
        If dblHrs = 0 Then
            RoundTotalWorkingHrs = 0
        Else
            Dim intHrs As Integer = Int(dblHrs)
            ' The text after "." is treated as minutes. 7.75 becomes 8.15 and 7.61 becomes 8.01.
            ' If the text has no "." separator, the value is returned unchanged.
            Dim aryHrs = Split(dblHrs.ToString, ".", , CompareMethod.Binary)
            If aryHrs.length > 1 Then
                If Val(aryHrs(1)) > 60 Then
                    RoundTotalWorkingHrs = Convert.ToDouble((intHrs + Int(Val(aryHrs(1)) / 60)).ToString & "." & (Val(aryHrs(1)) Mod 60).ToString("00"))
                Else
                    RoundTotalWorkingHrs = dblHrs
                End If
            Else
                RoundTotalWorkingHrs = dblHrs
            End If
        End If
    End Function

End Class
