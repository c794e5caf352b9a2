' Limits the from and to date boxes of the attendance register to yesterday or earlier, and writes
' the rows of the sprDatewise grid into the Daily Attendance Register table. Each date box sends
' its keystrokes to GetCustomDate and checks its value when it is validated.
' SaveDailyAttendanceRegister walks the non-empty grid rows in order and runs one parameterised
' INSERT per row on cnTpForms. It reads fixed column positions, so the grid layout and the column
' list in the statement must change together. Before saving, an absent row with no request code
' has that code filled in on the grid itself.
Option Explicit On
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

#Region "TEXTBOX,MASKTEXTBOX,COMBOX KEY DOWN KEY UP ,GOT FOCUS,LOST FOCUS AND MOUSE EVENTS "
    ''' <summary>
    ''' Each keystroke is handed to GetCustomDate together with the box it came from, so the same
    ''' helper can serve both date boxes.
    ''' </summary>
    Private Sub mskDateFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateFrom.KeyPress
        GetCustomDate(mskDateFrom, e.KeyChar)
    End Sub
    ''' <summary>
    ''' The limit is now minus one day, time of day included. At 10:00 on the 15th, the limit is the
    ''' 14th at 10:00. A typed 14th reads as midnight and is accepted. A typed 15th is later than
    ''' the limit, so it is rejected and the box is reset to the 14th.
    ''' </summary>
    Private Sub mskDateFrom_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mskDateFrom.Validating
        Dim DtCurrentDate As DateTime
        DtCurrentDate = DateTime.Now.AddDays(-1)
        ' Text that is not a date skips the check and stays as typed, because AndAlso stops before
        ' CDate can fail on it.
        If IsDate(mskDateFrom.Text) AndAlso CDate(mskDateFrom.Text) > DtCurrentDate Then
            MsgBox("Date can not be greater than or equals to current date. To view current date attendance use Daily Attendance option", MsgBoxStyle.Information)
            mskDateFrom.Text = DtCurrentDate.ToString("dd/MM/yyyy")
            ' The event is not cancelled. Focus is moved back to the box so the user sees the
            ' corrected value.
            mskDateFrom.Focus()
        End If
    End Sub

    Private Sub mskDateTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateTo.KeyPress
        GetCustomDate(mskDateTo, e.KeyChar)
    End Sub
    ''' <summary>
    ''' Same rule as the from box: any date after this moment yesterday is replaced with yesterday's
    ''' date.
    ''' </summary>
    Private Sub mskDateTo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mskDateTo.Validating
        Dim DtCurrentDate As DateTime
        DtCurrentDate = DateTime.Now.AddDays(-1)
        If IsDate(mskDateTo.Text) AndAlso CDate(mskDateTo.Text) > DtCurrentDate Then
            MsgBox("Date can not be greater than or equals to current date. To view current date attendance use Daily Attendance option", MsgBoxStyle.Information)
            mskDateTo.Text = DtCurrentDate.ToString("dd/MM/yyyy")
            mskDateTo.Focus()
        End If
    End Sub
#End Region

#Region "DETAIL GRID KEY DOWN KEY UP ,GOT FOCUS,LOST FOCUS AND MOUSE EVENTS"

#End Region

    'SAVE DAILY ATTENDANCE REGISTER
    Private Sub SaveDailyAttendanceRegister()
        ' Any runtime error jumps to LAST and ends the loop. Rows inserted before the failing row
        ' stay in the table, and later rows are not written.
        On Error GoTo LAST

        Dim cmd As New SqlClient.SqlCommand
        Dim intI As Integer
        Dim InTime As DateTime
        Dim OutTime As DateTime
        Dim ShiftInTime As DateTime
        Dim ShiftOutTime As DateTime
        Dim HalfDayInTime As DateTime
        Dim HalfDayOutTime As DateTime
        Dim BreakStartTime As DateTime
        Dim BreakEndTime As DateTime


        ' For the Daily type, only the first row's date in column 6 is compared with today. If it
        ' matches, nothing is saved at all.
        If cboAttendanceTYPE.Text.Trim = "Daily" Then
            If Format(sprDatewise_Sheet1.Cells(0, 6).Value, "MM/dd/yyyy") = Format(DateTime.Now(), "MM/dd/yyyy") Then
                Exit Sub
            End If
        End If

        ' NonEmptyRowCount bounds the loop, so the rows are assumed to be packed from row 0 with
        ' no empty rows between them.
        For intI = 0 To sprDatewise_Sheet1.NonEmptyRowCount - 1

            ' Both IIf branches are always evaluated. The current time is only a fallback: the
            ' parameter below sends NULL when the cell is empty or its text is not a date.
            InTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 7).Text), sprDatewise_Sheet1.Cells(intI, 7).Value, DateTime.Now)
            OutTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 8).Text), sprDatewise_Sheet1.Cells(intI, 8).Value, DateTime.Now)
            ShiftInTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 19).Text), sprDatewise_Sheet1.Cells(intI, 19).Value, DateTime.Now)
            ShiftOutTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 20).Text), sprDatewise_Sheet1.Cells(intI, 20).Value, DateTime.Now)
            HalfDayInTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 22).Text), sprDatewise_Sheet1.Cells(intI, 22).Value, DateTime.Now)
            HalfDayOutTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 23).Text), sprDatewise_Sheet1.Cells(intI, 23).Value, DateTime.Now)
            BreakStartTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 32).Text), sprDatewise_Sheet1.Cells(intI, 32).Value, DateTime.Now)
            BreakEndTime = IIf(IsDate(sprDatewise_Sheet1.Cells(intI, 33).Text), sprDatewise_Sheet1.Cells(intI, 33).Value, DateTime.Now)

            ' An absent row whose column 43 is blank gets the value 11 written into the grid. This
            ' happens before the parameters are read, so that value is what @RequestID stores for
            ' the row.
            If sprDatewise_Sheet1.Cells(intI, 42).Value = AttendanceCode.AbsentMark And Trim(sprDatewise_Sheet1.Cells(intI, 43).Text) = "" Then
                sprDatewise_Sheet1.Cells(intI, 43).Value = 11
            End If

            ' The statement lists 49 columns, and every name must have a parameter added below. A
            ' missing parameter makes ExecuteNonQuery fail, which sends control to the error
            ' handler.
            StrSql = "INSERT INTO [TaxPro EnterPrize].[dbo].[Daily Attendance Register]([DeductorAssesseeNo] ,[EmployeeID] ,[Branch] ,[Department] ,[ShiftName] ,[EmpCode] ,[EmpName] ,[AttendanceDate] ,[InTime] ,[OutTime] ,[NoHrLate] ,[NoHrEarlyGoing] ,[LateCount] ,[EarlyCount] ,[TotalWorkinhHr] ,[ExtraWorkingHr] ,[AttendanceStatus] ,[ApproveReqCode] ,[WeekDayOff1] ,[WeekDayOff2] ,[ShiftIN] ,[ShiftOut] ,[HalfDay] ,[HalfDayIN] ,[HalfDayOut] ,[HPattern] ,[TimeFlexibility] ,[HalfDayWorkingHr] ,[FullDayWorkingHr] ,[GraceTimeIN] ,[GraceTimeOut] ,[CombineGraceApplicable] ,[CombineGracePeriod] ,[BreakStart] ,[BreakEnd] ,[ConsiderExtraWorkingHr] ,[DelayInTime] ,[RotationID] ,[RotationDate] ,[CurrentShiftSrNo] ,[Category] ,[ShiftID] ,[ModifiedBy] ,[AttendanceCodeID] ,[RequestID],[AttendanceDays],[AlternateReqStatus],[LateMark],[LateMarkDeducted]) VALUES( @DeductorAssesseeNo, @EmployeeID, @Branch, @Department, @ShiftName, @EmpCode, @EmpName, @AttendanceDate, @InTime, @OutTime, @NoHrLate, @NoHrEarlyGoing, @LateCount, @EarlyCount, @TotalWorkinhHr, @ExtraWorkingHr, @AttendanceStatus, @ApproveReqCode, @WeekDayOff1, @WeekDayOff2, @ShiftIN, @ShiftOut, @HalfDay, @HalfDayIN, @HalfDayOut, @HPattern, @TimeFlexibility, @HalfDayWorkingHr, @FullDayWorkingHr, @GraceTimeIN, @GraceTimeOut, @CombineGraceApplicable, @CombineGracePeriod, @BreakStart, @BreakEnd, @ConsiderExtraWorkingHr, @DelayInTime, @RotationID, @RotationDate, @CurrentShiftSrNo, @Category, @ShiftID, @ModifiedBy, @AttendanceCodeID, @RequestID, @AttendanceDays, @AlternateReqStatus, @LateMark, @LateMarkDeducted)"
            ' The connection check runs on every row, before a command is built on cnTpForms.
            CheckDatabaseConnection()
            ' A new command is built for each row. Reusing one command would add a second copy of
            ' each parameter name on the next row.
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            With cmd.Parameters
                .AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@EmployeeID", Val(sprDatewise_Sheet1.Cells(intI, 0).Value))
                .AddWithValue("@Branch", sprDatewise_Sheet1.Cells(intI, 1).Text)
                .AddWithValue("@Department", sprDatewise_Sheet1.Cells(intI, 2).Text)
                .AddWithValue("@ShiftName", sprDatewise_Sheet1.Cells(intI, 3).Text)
                .AddWithValue("@EmpCode", sprDatewise_Sheet1.Cells(intI, 4).Text)
                .AddWithValue("@EmpName", sprDatewise_Sheet1.Cells(intI, 5).Text)
                ' Dates and times are sent as text in month-first, 12-hour form. For example, the
                ' 3rd of February at 14:05 becomes "02/03/… 02:05:00 PM", and SQL Server converts
                ' that text to the column type.
                .AddWithValue("@AttendanceDate", IIf(sprDatewise_Sheet1.Cells(intI, 6).Text = "" And IsDate(sprDatewise_Sheet1.Cells(intI, 6).Text) = False, DBNull.Value, Format(sprDatewise_Sheet1.Cells(intI, 6).Value, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@InTime", IIf(sprDatewise_Sheet1.Cells(intI, 7).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 7).Text) = False, DBNull.Value, Format(InTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@OutTime", IIf(sprDatewise_Sheet1.Cells(intI, 8).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 8).Text) = False, DBNull.Value, Format(OutTime, "MM/dd/yyyy hh:mm:ss tt")))
                ' Val turns blank or non-numeric text into 0, so numeric columns get zero rather
                ' than NULL.
                .AddWithValue("@NoHrLate", Val(sprDatewise_Sheet1.Cells(intI, 9).Value))
                .AddWithValue("@NoHrEarlyGoing", Val(sprDatewise_Sheet1.Cells(intI, 10).Value))
                .AddWithValue("@LateCount", Val(sprDatewise_Sheet1.Cells(intI, 11).Value))
                .AddWithValue("@EarlyCount", Val(sprDatewise_Sheet1.Cells(intI, 12).Value))
                .AddWithValue("@TotalWorkinhHr", Val(sprDatewise_Sheet1.Cells(intI, 13).Value))
                .AddWithValue("@ExtraWorkingHr", Val(sprDatewise_Sheet1.Cells(intI, 14).Value))
                .AddWithValue("@AttendanceStatus", sprDatewise_Sheet1.Cells(intI, 15).Text)
                .AddWithValue("@ApproveReqCode", sprDatewise_Sheet1.Cells(intI, 16).Text)
                .AddWithValue("@WeekDayOff1", sprDatewise_Sheet1.Cells(intI, 17).Text)
                .AddWithValue("@WeekDayOff2", sprDatewise_Sheet1.Cells(intI, 18).Text)
                .AddWithValue("@ShiftIN", IIf(sprDatewise_Sheet1.Cells(intI, 19).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 19).Text) = False, DBNull.Value, Format(ShiftInTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@ShiftOut", IIf(sprDatewise_Sheet1.Cells(intI, 20).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 20).Text) = False, DBNull.Value, Format(ShiftOutTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@HalfDay", sprDatewise_Sheet1.Cells(intI, 21).Text)
                .AddWithValue("@HalfDayIN", IIf(sprDatewise_Sheet1.Cells(intI, 22).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 22).Text) = False, DBNull.Value, Format(HalfDayInTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@HalfDayOut", IIf(sprDatewise_Sheet1.Cells(intI, 23).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 23).Text) = False, DBNull.Value, Format(HalfDayOutTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@HPattern", sprDatewise_Sheet1.Cells(intI, 24).Text)
                ' A ticked checkbox cell whose Value is True is stored as 1. Anything else,
                ' including an empty cell, is stored as 0.
                .AddWithValue("@TimeFlexibility", IIf(sprDatewise_Sheet1.Cells(intI, 25).Value = True, 1, 0))
                .AddWithValue("@HalfDayWorkingHr", Val(sprDatewise_Sheet1.Cells(intI, 26).Value))
                .AddWithValue("@FullDayWorkingHr", Val(sprDatewise_Sheet1.Cells(intI, 27).Value))
                .AddWithValue("@GraceTimeIN", Val(sprDatewise_Sheet1.Cells(intI, 28).Value))
                .AddWithValue("@GraceTimeOut", Val(sprDatewise_Sheet1.Cells(intI, 29).Value))
                ' Both the applicable flag and the period come from column 31. A period of 30
                ' stores 1 and 30, while 0 or a blank stores 0 and 0.
                .AddWithValue("@CombineGraceApplicable", IIf(Val(sprDatewise_Sheet1.Cells(intI, 31).Value) > 0, 1, 0))
                .AddWithValue("@CombineGracePeriod", Val(sprDatewise_Sheet1.Cells(intI, 31).Value))
                .AddWithValue("@BreakStart", IIf(sprDatewise_Sheet1.Cells(intI, 32).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 32).Text) = False, DBNull.Value, Format(BreakStartTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@BreakEnd", IIf(sprDatewise_Sheet1.Cells(intI, 33).Text = "" Or IsDate(sprDatewise_Sheet1.Cells(intI, 33).Text) = False, DBNull.Value, Format(BreakEndTime, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@ConsiderExtraWorkingHr", IIf(sprDatewise_Sheet1.Cells(intI, 34).Value = True, 1, 0))
                .AddWithValue("@DelayInTime", Val(sprDatewise_Sheet1.Cells(intI, 35).Value))
                .AddWithValue("@RotationID", Val(sprDatewise_Sheet1.Cells(intI, 36).Value))
                .AddWithValue("@RotationDate", IIf(sprDatewise_Sheet1.Cells(intI, 37).Text = "" And IsDate(sprDatewise_Sheet1.Cells(intI, 37).Text) = False, DBNull.Value, Format(sprDatewise_Sheet1.Cells(intI, 37).Value, "MM/dd/yyyy hh:mm:ss tt")))
                .AddWithValue("@CurrentShiftSrNo", Val(sprDatewise_Sheet1.Cells(intI, 38).Value))
                .AddWithValue("@Category", sprDatewise_Sheet1.Cells(intI, 39).Text)
                .AddWithValue("@ShiftID", Val(sprDatewise_Sheet1.Cells(intI, 40).Value))
                .AddWithValue("@ModifiedBy", sprDatewise_Sheet1.Cells(intI, 41).Text)
                .AddWithValue("@AttendanceCodeID", Val(sprDatewise_Sheet1.Cells(intI, 42).Value))
                .AddWithValue("@RequestID", Val(sprDatewise_Sheet1.Cells(intI, 43).Value))
                ' Column 15 feeds two parameters. Its text is stored as the status, and as days
                ' only when it is numeric. "0.5" stores 0.5 days, while a letter code stores 0.
                .AddWithValue("@AttendanceDays", IIf(IsNumeric(sprDatewise_Sheet1.Cells(intI, 15).Text), Val(sprDatewise_Sheet1.Cells(intI, 15).Text), 0))
                ' Values in these Tag fields are not shown in the cells. Val turns each one into a
                ' number before it is stored.
                .AddWithValue("@AlternateReqStatus", Val(sprDatewise_Sheet1.Cells(intI, 16).Tag))
                ' The late-mark values are converted with Val and then passed as strings, so "1.5"
                ' is sent as "1.5" and text that is not a number is sent as "0".
                .AddWithValue("@LateMark", Val(sprDatewise_Sheet1.Cells(intI, 15).Tag).ToString())
                .AddWithValue("@LateMarkDeducted", Val(sprDatewise_Sheet1.Cells(intI, 11).Tag).ToString())
            End With
            ' Each row is inserted on its own, with no transaction around the loop.
            cmd.ExecuteNonQuery()
        Next intI
' Both the normal end of the loop and the error path leave the method through this label.
FINISH:
        Exit Sub
LAST:
        ' The error is logged under a fixed label and then reported. Resume FINISH clears the
        ' error state before the method exits.
        LogError("frmEmployeeAttendance - SaveEmployeeDailyAttendanceDetails")
        ReportErrors()
        Resume FINISH
    End Sub

End Class
