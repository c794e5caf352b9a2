Imports System.Data.SqlClient

Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    Public Sub RefreshEmployeeAttendenceAsWeeklyOff()
        ' Only rules whose WEF falls inside the register period are loaded. A rule that took
        ' effect before strFromDate is not applied.
        Dim sqlDaEmployeewiseWeeklyOff As New SqlDataAdapter("select * from EmployeeWiseWeeklyOff where DeductorAssesseeNo=@DeductorAssesseeNo and WEF>=@FromDate and WEF<=@ToDate order by WEF", cnTpForms)
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", CStr(intDeductorAssesseeNo))
        ' The dates go to the server as text, so the server does the date conversion. The
        ' MM/dd/yyyy layout relies on a month-first date order there.
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@FromDate", Format(DateValue(strFromDate), "MM/dd/yyyy"))
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@ToDate", Format(DateValue(strToDate), "MM/dd/yyyy"))
        Dim sqlDtEmployeeWiseWeeklyOff As New DataTable
        sqlDaEmployeewiseWeeklyOff.Fill(sqlDtEmployeeWiseWeeklyOff)
        sqlDaEmployeewiseWeeklyOff.FillSchema(sqlDtEmployeeWiseWeeklyOff, SchemaType.Source)
        Dim objEmpolyeWiseWeeklyOff As New SqlCommandBuilder(sqlDaEmployeewiseWeeklyOff)
        For R As Integer = 0 To sqlDtEmployeeWiseWeeklyOff.Rows.Count - 1
            With sqlDtEmployeeWiseWeeklyOff.Rows(R)
                ' This first pass resets the form's default weekly off days to "P" for every
                ' employee who has a rule. It has to run to completion before the second pass, or
                ' the "P" would overwrite that pass's "WO" marks.
                For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                    ' Column 0 of every row up to NonEmptyRowCount must hold a numeric employee
                    ' ID. Empty or non-numeric text throws and ends the whole refresh.
                    If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        If Convert.ToString(cboDayOff.Text) = "1" Then
                            ' The round trip through a dd/MM/yyyy string parses back correctly
                            ' only under a day-first current culture.
                            Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                            ' FirstDay is set before WeeklyOffDay runs, and WeekOffDay is read as
                            ' the first day to mark right after that call.
                            FirstDay = CStr(tempDate1.DayOfWeek)
                            Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                            Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                            Dim dtSunDay As New DataTable
                            Dim dccolSunDay1 As New DataColumn("WeeklyOff")
                            dccolSunDay1.DataType = System.Type.GetType("System.String")
                            dtSunDay.Columns.Add(dccolSunDay1)
                            Dim dtSunDayNewRow As DataRow = dtSunDay.NewRow
                            ' A one-column scratch row carries the form's default weekly off day,
                            ' so the same WeeklyOffDay call serves both the default and the
                            ' per-employee rules.
                            dtSunDayNewRow("WeeklyOff") = Convert.ToString(cboWeekoffDay.Text)
                            Call WeeklyOffDay(dtSunDayNewRow)
                            WeeklyOffArray = strToDate.Split("/")
                            ' The step is 7 because the i += 6 in the body is added to the loop's
                            ' own +1. For example, WeekOffDay 3 in a 31-day month marks days 3,
                            ' 10, 17, 24 and 31.
                            For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                                ' Day d of the month lives in grid column 4 + d, so day 1 is
                                ' column 5.
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "P"
                                ' The colour is copied from code-sheet cell (0, 2), so "P" cells
                                ' take whatever colour that cell holds.
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(0, 2).BackColor
                                i += 6
                            Next
                        ElseIf Convert.ToString(cboDayOff.Text) = "2" Then
                            Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                            FirstDay = CStr(tempDate1.DayOfWeek)
                            Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                            Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                            Dim dtSunDay As New DataTable
                            Dim dccolSunDay1 As New DataColumn("WeeklyOff")
                            dccolSunDay1.DataType = System.Type.GetType("System.String")
                            dtSunDay.Columns.Add(dccolSunDay1)
                            Dim dtSunDayNewRow As DataRow = dtSunDay.NewRow
                            dtSunDayNewRow("WeeklyOff") = Convert.ToString(cboWeekoffDay.Text)
                            Call WeeklyOffDay(dtSunDayNewRow)
                            WeeklyOffArray = strToDate.Split("/")
                            For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "P"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(0, 2).BackColor
                                i += 6
                            Next
                            ' In two-day mode the same scratch row is reused for the second
                            ' default day, and WeekOffDay is recomputed before the second loop.
                            dtSunDayNewRow("WeeklyOff") = Convert.ToString(cboWeekOffday2.Text)
                            Call WeeklyOffDay(dtSunDayNewRow)
                            For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "P"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(0, 2).BackColor
                                i += 6
                            Next
                        End If
                    End If
                Next
            End With
        Next
        ' This second pass writes "WO" from each employee's own rules. Rows come in WEF order and
        ' every rule adds marks, so several rules for one employee accumulate and none removes
        ' another.
        For R As Integer = 0 To sqlDtEmployeeWiseWeeklyOff.Rows.Count - 1

            With sqlDtEmployeeWiseWeeklyOff.Rows(R)
                ' WeeklyOffType True means the rule is given by week instance, and False means it
                ' names a specific date. A null value throws here.
                If Convert.ToBoolean(.Item("WeeklyOffType")) = True Then

                    If Convert.ToString(.Item("WeeklyOffInstance")) = "Every Week" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)

                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))

                        Dim WeeklyOffArray() = strToDate.Split("/")
                        For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                            For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                                If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                    sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                    ' "WO" cells take the colour of code-sheet cell (2, 2).
                                    sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                                End If
                            Next
                            i += 6
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "First " Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        Dim i As Integer = WeekOffDay
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "Second" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        ' The second occurrence is one week after the first, so a WeekOffDay of 3
                        ' gives day 10.
                        Dim i As Integer = WeekOffDay + 7
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "Third" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        Dim i As Integer = WeekOffDay + 14
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "Fourth" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        ' The fourth occurrence is three weeks after the first, so a WeekOffDay of
                        ' 3 gives day 24.
                        Dim i As Integer = WeekOffDay + 21
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "Second & Fourth" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        ' Day i is the second occurrence and i + 14 is the fourth. With WeekOffDay
                        ' 3 these are days 10 and 24.
                        Dim i As Integer = WeekOffDay + 7
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 14).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 14).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    ElseIf Convert.ToString(.Item("WeeklyOffInstance")) = "First & Third" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        Dim i As Integer = WeekOffDay
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 7).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 7).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    End If
                Else

                    If Convert.ToBoolean(.Item("WeeklyOffType")) = False Then
                        Dim objDay As System.Windows.Forms.Day
                        ' A date-specific rule marks only the column for WeeklyDate's day of the
                        ' month, so the 15th goes to column 19. The month of WeeklyDate is not
                        ' compared with the register's month.
                        objDay = Convert.ToDateTime(.Item("WeeklyDate")).Day
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + objDay).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + objDay).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    End If
                End If
            End With
        Next
    End Sub

End Class
