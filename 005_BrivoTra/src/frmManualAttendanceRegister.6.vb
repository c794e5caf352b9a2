' Applies weekly-off rules to the monthly attendance grid and handles the events of the filters,
' code sheet, register and menus. RefreshEmployeeAttendenceAsWeeklyOff loads the employees'
' weekly-off rules for the strFromDate to strToDate period. It first turns the form's default
' weekly-off days back to P for employees that have rules, then writes WO into column 4 + day for
' each rule. The code sheet holds nine attendance codes, each with its colour in the cell to its
' right; saving writes them as database rows, and the marking menus copy a code and its colour
' into the selected day cells. Day columns start at column 5 and keep their date in the Tag of
' column-header row 1, which the tip and delete handlers read; branch, class, refresh and delete
' actions rebuild the register through cboMonth_SelectedIndexChanged.
Imports System.Data.SqlClient

Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes. The first resets the form's default weekly-off days to P for each
    ''' employee with a rule row. The second writes WO for each rule in ascending WEF order. Within
    ''' the second pass marks are only added, so a later rule does not clear the WO cells of an
    ''' earlier one. Employees with no rule row in the period are left as they are. The refresh menu
    ''' item runs it.
    ''' </summary>
    Public Sub RefreshEmployeeAttendenceAsWeeklyOff()
        ' Rules whose WEF falls inside the register period are loaded, together with each
        ' employee's latest week-instance rule that took effect before strFromDate.
        Dim sqlDaEmployeewiseWeeklyOff As New SqlDataAdapter("select * from EmployeeWiseWeeklyOff where DeductorAssesseeNo=@DeductorAssesseeNo and WEF<=@ToDate and (WEF>=@FromDate or (WeeklyOffType=1 and WEF=(select max(W.WEF) from EmployeeWiseWeeklyOff W where W.DeductorAssesseeNo=@DeductorAssesseeNo and W.EmployeeID=EmployeeWiseWeeklyOff.EmployeeID and W.WeeklyOffType=1 and W.WEF<@FromDate))) order by WEF", cnTpForms)
        ' Dates are passed as MM/dd/yyyy text and the assessee number as a string. Date-only rules
        ' (WeeklyOffType 0) dated before strFromDate are not loaded, because only type 1 rules get
        ' the latest-earlier-WEF branch.
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", CStr(intDeductorAssesseeNo))
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@FromDate", Format(DateValue(strFromDate), "MM/dd/yyyy"))
        sqlDaEmployeewiseWeeklyOff.SelectCommand.Parameters.AddWithValue("@ToDate", Format(DateValue(strToDate), "MM/dd/yyyy"))
        Dim sqlDtEmployeeWiseWeeklyOff As New DataTable
        sqlDaEmployeewiseWeeklyOff.Fill(sqlDtEmployeeWiseWeeklyOff)
        sqlDaEmployeewiseWeeklyOff.FillSchema(sqlDtEmployeeWiseWeeklyOff, SchemaType.Source)
        Dim objEmpolyeWiseWeeklyOff As New SqlCommandBuilder(sqlDaEmployeewiseWeeklyOff)
        ' First pass, run per rule row and per matching register row; an employee with three rules
        ' is reset three times, to the same result.
        For R As Integer = 0 To sqlDtEmployeeWiseWeeklyOff.Rows.Count - 1
            With sqlDtEmployeeWiseWeeklyOff.Rows(R)
                For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                    ' Column 0 of each register row up to NonEmptyRowCount holds the employee ID,
                    ' which Convert.ToInt32 needs as numeric text.
                    If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                        Dim WeeklyOffArray() = strToDate.Split("/")
                        ' cboDayOff holds the number of default weekly offs: "1" resets the day of
                        ' cboWeekoffDay, "2" also resets the day of cboWeekOffday2, and any other
                        ' value resets nothing.
                        If Convert.ToString(cboDayOff.Text) = "1" Then
                            Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                            ' FirstDay, a form field, gets the weekday number (0 = Sunday) of the
                            ' period's first date before WeeklyOffDay runs.
                            FirstDay = CStr(tempDate1.DayOfWeek)
                            Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                            Dim LastDay As String = CStr(tempDate2.DayOfWeek)
                            Dim dtSunDay As New DataTable
                            Dim dccolSunDay1 As New DataColumn("WeeklyOff")
                            dccolSunDay1.DataType = System.Type.GetType("System.String")
                            dtSunDay.Columns.Add(dccolSunDay1)
                            ' WeeklyOffDay takes a DataRow, so a one-column row with a WeeklyOff
                            ' column carries the combo's day to it, in the same call shape used
                            ' for the rule rows further down.
                            Dim dtSunDayNewRow As DataRow = dtSunDay.NewRow
                            dtSunDayNewRow("WeeklyOff") = Convert.ToString(cboWeekoffDay.Text)
                            Call WeeklyOffDay(dtSunDayNewRow)
                            WeeklyOffArray = strToDate.Split("/")
                            ' The upper bound is the first "/"-separated part of strToDate. The i
                            ' += 6 plus the loop's own step of 1 gives a step of 7: from
                            ' WeekOffDay 3 up to 30 it marks days 3, 10, 17 and 24, each in column
                            ' 4 + day.
                            For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "P"
                                ' P takes the colour of code-sheet cell (0,2), which is the colour
                                ' cell of AttCodeID 1 in btnSaveCodes's layout.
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
                            ' The same row is reused with the second day, and WeekOffDay is read
                            ' again after this second call, so the next loop starts from its new
                            ' value.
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
        For R As Integer = 0 To sqlDtEmployeeWiseWeeklyOff.Rows.Count - 1

            With sqlDtEmployeeWiseWeeklyOff.Rows(R)
                ' WeeklyOffType true is a weekday rule with a week instance; false is a single
                ' dated off-day.
                If Convert.ToBoolean(.Item("WeeklyOffType")) = True Then

                    ' The instance text is compared exactly, and a value that matches none of the
                    ' branches marks nothing.
                    If Convert.ToString(.Item("WeeklyOffInstance")) = "Every Week" Then
                        Dim tempDate1 As Date = Convert.ToDateTime(Format(DateValue(strFromDate), "dd/MM/yyyy"))
                        FirstDay = CStr(tempDate1.DayOfWeek)
                        Dim tempDate2 As Date = Convert.ToDateTime(Format(DateValue(strToDate), "dd/MM/yyyy"))
                        Dim LastDay As String = CStr(tempDate2.DayOfWeek)

                        Call WeeklyOffDay(sqlDtEmployeeWiseWeeklyOff.Rows(R))

                        Dim WeeklyOffArray() = strToDate.Split("/")
                        ' This is the same step-7 walk as the first pass, but the employee search
                        ' runs inside it, so each week scans all register rows.
                        For i As Integer = WeekOffDay To Convert.ToInt32(WeeklyOffArray(0))
                            For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                                If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                    sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                    ' WO takes the colour of cell (2,2), the colour cell of
                                    ' AttCodeID 3.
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
                        ' Single-week instances mark one day: First at WeekOffDay, Second at +7,
                        ' Third at +14 and Fourth at +21. For example, WeekOffDay 2 with First
                        ' marks day 2, in column 6.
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
                        ' WeekOffDay 2 gives day 9, in column 13.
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
                        ' WeekOffDay 2 gives day 16, in column 20.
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
                        ' WeekOffDay 7 gives day 28, in column 32.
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
                        ' Marks i and i + 14, that is WeekOffDay + 7 and + 21: WeekOffDay 1 gives
                        ' days 8 and 22.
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
                        ' Marks WeekOffDay and WeekOffDay + 14: WeekOffDay 1 gives days 1 and 15.
                        Dim i As Integer = WeekOffDay
                        For N As Integer = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                            If Convert.ToInt32(.Item("EmployeeID")) = Convert.ToInt32(sprMonthlyRegister_Sheet1.Cells(N, 0).Text) Then
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 14).Text = "WO"
                                sprMonthlyRegister_Sheet1.Cells(N, 4 + i + 14).BackColor = sprCodeSheet_Sheet1.Cells(2, 2).BackColor
                            End If
                        Next
                    End If
                Else

                    If Convert.ToBoolean(.Item("WeeklyOffType")) = False Then
                        Dim objDay As System.Windows.Forms.Day
                        ' The day of month of WeeklyDate picks the column: a WeeklyDate on the
                        ' 12th marks column 16.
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

#Region "Event handlers of the filters, code sheet, register and menu"
    ''' <summary>
    ''' A branch change rebuilds the register through cboMonth's handler, but not while the form is
    ''' loading or when the selection is cleared.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboBranch.SelectedIndex <> -1 And blnFormLoadInProgress = False Then cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        If cboClass.SelectedIndex <> -1 And blnFormLoadInProgress = False Then cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>A second weekly off day is chosen only when two days off are set.</summary>
    Private Sub cboDayOff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDayOff.SelectedIndexChanged
        ' When the day-off count is not "2", the second day is cleared so that the saved
        ' WeekDayOff2 stays empty.
        cboWeekOffday2.Enabled = (cboDayOff.Text = "2")
        If cboDayOff.Text <> "2" Then cboWeekOffday2.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Saves the attendance codes, their colours, the weekly offs and the working hours as the
    ''' deductor's [ManualAttendanceCodes] rows (AttCodeID 1 to 9), in place of the saved ones.
    ''' </summary>
    Private Sub btnSaveCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCodes.Click
        ' AttCodeID n is kept in the code cell (row, column) below; its colour is the next cell.
        Dim intCodeCells(,) As Integer = {{0, 1}, {1, 1}, {2, 1}, {3, 1}, {0, 5}, {1, 5}, {2, 5}, {3, 5}, {4, 1}}
        Try
            ' A read-only user without admin level cannot save, except while the form is loading.
            If blnReadOnly = True And blnAdminLevel = False And blnFormLoadInProgress = False Then Exit Sub
            ' All of the deductor's code rows are deleted first, and then the nine rows are
            ' inserted again.
            StrSql = "Delete From [ManualAttendanceCodes] Where DeductorAssesseeNo=@DeductorAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()
            StrSql = "Insert Into [ManualAttendanceCodes] (DeductorAssesseeNo,AttendanceParameter,AttCode,AttColor,AttCodeID,DayOff,WeekDayOff1,WeekDayOff2,FullDayWorkingHrs,HalfDayWorkingHrs)" & _
                     " Values (@DeductorAssesseeNo,@AttendanceParameter,@AttCode,@AttColor,@AttCodeID,@DayOff,@WeekDayOff1,@WeekDayOff2,@FullDayWorkingHrs,@HalfDayWorkingHrs)"
            ' Example: AttCodeID 5 maps to {0, 5}. Its code is read at (0,5), its attendance
            ' parameter from the cell to the left at (0,4), and its colour from (0,6).
            For intID As Integer = 1 To 9
                Dim intRow As Integer = intCodeCells(intID - 1, 0)
                Dim intCol As Integer = intCodeCells(intID - 1, 1)
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@AttendanceParameter", Trim(sprCodeSheet_Sheet1.Cells(intRow, intCol - 1).Text))
                sqlCmdTPForms.Parameters.AddWithValue("@AttCode", Trim(sprCodeSheet_Sheet1.Cells(intRow, intCol).Text))
                ' The colour is stored as the text of its ARGB integer.
                sqlCmdTPForms.Parameters.AddWithValue("@AttColor", sprCodeSheet_Sheet1.Cells(intRow, intCol + 1).BackColor.ToArgb.ToString)
                sqlCmdTPForms.Parameters.AddWithValue("@AttCodeID", intID)
                ' The day-off and working-hours settings are repeated on each of the nine rows;
                ' Val gives 0 for blank or non-numeric text.
                sqlCmdTPForms.Parameters.AddWithValue("@DayOff", Val(cboDayOff.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@WeekDayOff1", cboWeekoffDay.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@WeekDayOff2", cboWeekOffday2.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@FullDayWorkingHrs", Val(txtFullDayHrs.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@HalfDayWorkingHrs", Val(txtHalfDayWorkingHrs.Text))
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            ' The code list offered in the register follows the saved codes 1 to 7.
            lstCodeList.Items.Clear()
            ' AttCodeIDs 8 and 9, kept at (3,5) and (4,1), are left out of the list.
            For intID As Integer = 1 To 7
                lstCodeList.Items.Add(sprCodeSheet_Sheet1.Cells(intCodeCells(intID - 1, 0), intCodeCells(intID - 1, 1)).Text)
            Next
        Catch ex As Exception
            LogError(ex.Message, "btnSaveCodes_Click", True)
            ' The form load reads the codes back until they are saved, so a failed save while it
            ' loads ends the load instead.
            If blnFormLoadInProgress Then Throw
        Finally
            ' The shared StrSql and sqlCmdTPForms fields are cleared whether or not the save
            ' succeeded.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub sprCodeSheet_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprCodeSheet.Change
        ' Codes are at most 5 characters (AttCode nvarchar(5)).
        If e.Column = 1 Or e.Column = 5 Then
            ' Columns 1 and 5 are the code columns; for example, " ab1xyz " becomes "AB1XY".
            sprCodeSheet_Sheet1.Cells(e.Row, e.Column).Text = UCase(Strings.Left(Trim(sprCodeSheet_Sheet1.Cells(e.Row, e.Column).Text), 5))
        End If
    End Sub

    ''' <summary>A code may not be used for two attendance kinds.</summary>
    Private Sub sprCodeSheet_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprCodeSheet_Sheet1.CellChanged
        ' Only the code columns are checked. A blank code exits early, so several cells may stay
        ' empty.
        If e.Column <> 1 And e.Column <> 5 Then Exit Sub
        Dim strCode As String = UCase(Trim(sprCodeSheet_Sheet1.Cells(e.Row, e.Column).Text))
        If strCode = "" Then Exit Sub
        For intRow As Integer = 0 To sprCodeSheet_Sheet1.RowCount - 1
            For Each intCol As Integer In New Integer() {1, 5}
                ' Codes are trimmed and upper-cased and compared across both code columns of every
                ' row, skipping the edited cell itself. The first clash names the kind from the
                ' cell to its left and clears the edited cell.
                If Not (intRow = e.Row And intCol = e.Column) AndAlso UCase(Trim(sprCodeSheet_Sheet1.Cells(intRow, intCol).Text)) = strCode Then
                    MsgBox("Code " & strCode & " is already used for " & sprCodeSheet_Sheet1.Cells(intRow, intCol - 1).Text & ".", MsgBoxStyle.Information)
                    sprCodeSheet_Sheet1.Cells(e.Row, e.Column).ResetText()
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Private Sub sprCodeSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprCodeSheet.KeyDown
        Dim intRow As Integer = sprCodeSheet_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprCodeSheet_Sheet1.ActiveColumnIndex
        ' Delete clears only the active cell, and only when that cell is unlocked.
        If e.KeyCode = Keys.Delete And intRow <> -1 And intCol <> -1 Then
            If sprCodeSheet_Sheet1.Cells(intRow, intCol).Locked = False Then sprCodeSheet_Sheet1.Cells(intRow, intCol).ResetText()
        End If
    End Sub

    Private Sub sprMonthlyRegister_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprMonthlyRegister.KeyDown
        Dim intRow As Integer = sprMonthlyRegister_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprMonthlyRegister_Sheet1.ActiveColumnIndex
        ' e.Modifiers must be Control alone, so Ctrl+Shift+F does not open the search.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprMonthlyRegister, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol >= 5 Then
            If sprMonthlyRegister_Sheet1.Cells(intRow, intCol).Locked = False And sprMonthlyRegister_Sheet1.IsSelected(intRow, intCol) Then
                sprMonthlyRegister_Sheet1.Cells(intRow, intCol).ResetText()
                sprMonthlyRegister_Sheet1.Cells(intRow, intCol).Tag = Nothing
            End If
        End If
    End Sub

    ''' <summary>The tip over a day column shows its date and weekday.</summary>
    Private Sub sprMonthlyRegister_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprMonthlyRegister.TextTipFetch
        ' Columns before 5 are not days. The tip appears only when the Tag of column-header row 1
        ' holds a date.
        If e.Column < 5 Or e.Column >= sprMonthlyRegister_Sheet1.ColumnCount Then Exit Sub
        If IsDate(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, e.Column).Tag) Then
            e.ShowTip = True
            e.TipText = CDate(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, e.Column).Tag).ToString("dd/MM/yyyy, dddd")
        End If
    End Sub

    ''' <summary>
    ''' Writes the code of the code-sheet cell (row, column) into the selected day cells; a whole
    ''' selected column marks every employee.
    ''' </summary>
    Private Sub MarkSelectedDays(ByVal intCodeRow As Integer, ByVal intCodeCol As Integer)
        ' Read-only users without admin level cannot mark.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        For Each crSelected As FarPoint.Win.Spread.CellRange In sprMonthlyRegister_Sheet1.GetSelections()
            ' A whole-row selection has Column -1 and is skipped. A whole-column selection has Row
            ' -1 and covers rows 0 to NonEmptyRowCount - 1.
            If crSelected.Column >= 0 Then
                Dim intFirstRow As Integer = IIf(crSelected.Row < 0, 0, crSelected.Row)
                ' Example: Row 2, RowCount 3, Column 3, ColumnCount 4 covers rows 2 to 4 and
                ' columns 5 to 6, because columns below 5 are cut off. The end is also capped at
                ' the sheet's last column, and a RowCount or ColumnCount of 0 counts as 1.
                Dim intLastRow As Integer = IIf(crSelected.Row < 0, sprMonthlyRegister_Sheet1.NonEmptyRowCount, crSelected.Row + Math.Max(1, crSelected.RowCount)) - 1
                For intCol As Integer = Math.Max(5, crSelected.Column) To Math.Min(crSelected.Column + Math.Max(1, crSelected.ColumnCount), sprMonthlyRegister_Sheet1.ColumnCount) - 1
                    For intRow As Integer = intFirstRow To intLastRow
                        ' Rows with no employee ID in column 0 are skipped.
                        If Trim(sprMonthlyRegister_Sheet1.Cells(intRow, 0).Text) <> "" Then
                            sprMonthlyRegister_Sheet1.Cells(intRow, intCol).Text = sprCodeSheet_Sheet1.Cells(intCodeRow, intCodeCol).Text
                            ' Tag keeps the code as well as the text, and the Delete key clears
                            ' both.
                            sprMonthlyRegister_Sheet1.Cells(intRow, intCol).Tag = sprCodeSheet_Sheet1.Cells(intCodeRow, intCodeCol).Text
                            sprMonthlyRegister_Sheet1.Cells(intRow, intCol).BackColor = sprCodeSheet_Sheet1.Cells(intCodeRow, intCodeCol + 1).BackColor
                        End If
                    Next
                Next
            End If
        Next
    End Sub

    Private Sub MarkSelectedColumnAsHolidayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkSelectedColumnAsHolidayToolStripMenuItem.Click
        ' Code cell (2,5) is AttCodeID 7 in btnSaveCodes's layout, and its colour comes from
        ' (2,6).
        MarkSelectedDays(2, 5)
    End Sub

    Private Sub MarkSelectedColumnAsWeekdayOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkSelectedColumnAsWeekdayOffToolStripMenuItem.Click
        ' (2,1) is AttCodeID 3, whose colour cell (2,2) is the one the weekly-off refresh uses for
        ' WO.
        MarkSelectedDays(2, 1)
    End Sub

    Private Sub mnuMarkWeekdayCumHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMarkWeekdayCumHoliday.Click
        ' (4,1) is AttCodeID 9, with its colour at (4,2).
        MarkSelectedDays(4, 1)
    End Sub

    Private Sub RefreshEmployeeAttendenceAsErToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshEmployeeAttendenceAsErToolStripMenuItem.Click
        RefreshEmployeeAttendenceAsWeeklyOff()
    End Sub

    ''' <summary>The register is built again for the month, which fills the leaves from leave management.</summary>
    Private Sub RefreshFromLeaveManagemntToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshFromLeaveManagemntToolStripMenuItem.Click
        ' This is the same rebuild that cmdFillLeave runs.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cmdFillLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFillLeave.Click
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub PrintPreviewSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        Dim strHeader As String
        ' The /-codes are the spread's print-header codes for font size (/fz), centring (/c), bold
        ' on or off (/fb1, /fb0) and new line (/n). They lay out a title, the company name, and
        ' the month followed by strFY.
        strHeader = "/fz""11""/c/fb1Attendance Register" & _
                    "/n/fz""11""/n/c/fb1" & lblCompanyName.Text & _
                    "/fz""11""/n/c/fb0" & _
                    "/n/fz""10""/n/c/fb1" & cboMonth.Text & " " & strFY
        PrintSpreadSheet(sprMonthlyRegister, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    ''' <summary>Opens the attendance import for the period of the register on screen.</summary>
    Private Sub btnImportAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportAttendance.Click
        ' Nothing opens until the register has day columns, that is, more than 5 columns.
        If sprMonthlyRegister_Sheet1.ColumnCount <= 5 Then Exit Sub
        ' The main form's flag is set before the import form is shown.
        TPFormMain.blnImportAttendanceforPayrollModule = True
        frmImportAttendance.Show()
        frmImportAttendance.BringToFront()
    End Sub

    ''' <summary>Deletes the attendance saved for the month of the employees of the selected class.</summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' A month must be chosen and the register built, since the period to delete is read from
        ' the header dates.
        If cboMonth.SelectedIndex = -1 Or sprMonthlyRegister_Sheet1.ColumnCount <= 5 Then Exit Sub
        ' With delete security on, the check dialog runs first, and TPFormMain.ExitWithoutDeletion
        ' is read after it closes to cancel the delete.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then Exit Sub
        End If
        If MsgBox("Do you want to delete the saved attendance of " & cboMonth.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            StrSql = "Delete From [Manual Daily Attendance] Where DeductorAssesseeNo=@DeductorAssesseeNo And AttendanceDate>=@FromDate And AttendanceDate<=@ToDate"
            ' A class index of 0 or none deletes for every employee of the deductor. A later index
            ' limits the delete to employees whose class matches case-insensitively through Upper.
            If cboClass.SelectedIndex > 0 Then StrSql = StrSql & " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=@DeductorId And Upper(Class)=@Class)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' The period runs from the date Tag of the first day column (5) to the date Tag of the
            ' last column.
            sqlCmdTPForms.Parameters.AddWithValue("@FromDate", CDate(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, 5).Tag))
            sqlCmdTPForms.Parameters.AddWithValue("@ToDate", CDate(sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, sprMonthlyRegister_Sheet1.ColumnCount - 1).Tag))
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@Class", UCase(cboClass.Text))
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' The register is rebuilt after the Try, whether or not the delete succeeded.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub
#End Region
End Class
