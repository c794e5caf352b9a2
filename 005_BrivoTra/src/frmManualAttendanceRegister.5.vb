' Turns a monthly attendance grid, with one employee per row and one day per column from column 5
' on, into rows of the [Manual Daily Attendance] table and saves them. The save routine first
' loads the rows already saved for the grid's date range. For each employee and day it then either
' adds a new row or edits the matching one, and it writes all the changes with one adapter update
' at the end. Attendance codes come from a second code grid and their IDs from dsAttendanceCode,
' while overtime thresholds come from dsOvertime, so both data sets must hold a table before
' saving. In hourly mode, times are kept as hours.minutes decimals and converted to minutes for
' arithmetic.
Imports System.Data.SqlClient

Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Twelve month abbreviations in order from April through March; MonthListMAR holds the same
    ''' names rotated to start at March.
    ''' </summary>
    Dim MonthList() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
    Dim MonthListMAR() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}
    Dim adAttendanceCode As New SqlDataAdapter
    Dim adOvertime As New SqlDataAdapter
    ''' <summary>
    ''' The first table of dsAttendanceCode maps each AttCode text to its AttCodeID, and the first
    ''' table of dsOvertime gives MinOTHrs per EmployeeID. The save routine reads Tables(0) of each
    ''' but does not load them itself.
    ''' </summary>
    Dim dsAttendanceCode As New DataSet
    Dim dsOvertime As New DataSet
    Dim lstCodeList As New ListBox

#Region "Methods"
    ''' <summary>
    ''' Reads a value written as hours.minutes, where the two digits after the point are minutes
    ''' rather than a fraction of an hour, and returns total minutes. Rounding to two places first
    ''' absorbs binary error: 5.40 gives 5*60 + 40 = 340, and 9.30 gives 570. The result is
    ''' converted to Integer, so any leftover fraction is rounded away.
    ''' </summary>
    Private Function ConvertHoursToMinits(ByVal dblHours As Double) As Integer
        ' It seems VB.Net Hours datatype Date, it is 2 digit after period. If Hours 5.40<Date type MMM =5.4999999999999982> - 5Hour 40miim
        If dblHours = 0 Then
            ConvertHoursToMinits = 0 : Exit Function
        End If
        ConvertHoursToMinits = Int(dblHours) * 60 + (Math.Round(dblHours, 2) - Int(dblHours)) * 100
    End Function

    ''' <summary>
    ''' Inverse of ConvertHoursToMinits: it turns a count of minutes back into the hours.minutes
    ''' form. 340 gives 5 whole hours and 40 left over, 40/100 = 0.4, so 5.4; 65 gives 1.05.
    ''' </summary>
    Private Function ConvertMinitsToHour(ByVal intMinits As Integer) As Double
        'It Cannot Convert 5.5.Example 5.40.In Vb.net=5.3999999999999995. so if
        If intMinits = 0 Then
            ConvertMinitsToHour = 0 : Exit Function
        End If
        ' Below one hour there are no whole hours, so the minutes simply become the fractional
        ' part: 40 gives 0.40.
        If intMinits < 60 Then      'For 06, 59
            ConvertMinitsToHour = intMinits / 100
            Exit Function
        End If
        ' Whole hours come from truncating minutes/60. The leftover minutes, 0 to 59 here, are
        ' divided by 100 and added on, so the fraction reads as minutes.
        ConvertMinitsToHour = Val((Int(intMinits / 60) & ".") + (Val(intMinits - (Int(intMinits / 60) * 60)) & "") / 100)
    End Function

    ''' <summary>
    ''' Writes the whole grid to the database in one adapter update. Any exception stops the save
    ''' there and is logged through LogError under this method's name, whether it comes from the
    ''' query, a missing lookup table or a cell value that will not convert. The wait cursor is
    ''' reset in Finally either way.
    ''' </summary>
    Private Sub SaveMonthlyAttendanceRegister()
        Try
            Me.Cursor = Cursors.WaitCursor

            'Declaration
            Dim intRowCnt, intColumnCnt As Integer
            Dim arrList As New ArrayList
            Dim AttCodedr As DataRow
            Dim TempSpeadOverTime As Double
            Dim TempMinits, TempWorkTime As Double
            Dim StrSearch As String
            Dim adTemp As New SqlDataAdapter
            Dim dsBasicinfo As New DataSet
            Dim dtBasicInfo As New DataTable
            Dim cb As New SqlCommandBuilder
            ' Loads the saved rows for this deductor whose dates fall between the first and last
            ' day columns. Dates are compared as style-101 text (mm/dd/yyyy) against the header
            ' tags, so those tags must use the same format.
            TPFormMain.StrSql = "Select * From [Manual Daily Attendance] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And " & _
            " Convert(nvarchar(10),AttendanceDate,101)>=@FromDate And " & _
            " Convert(nvarchar(10),AttendanceDate,101)<=@ToDate"
            With cboClass
                ' Index -1 or 0 keeps every employee in scope. Any other class choice adds a
                ' sub-select on EmployeeInfo.Class, compared in upper case on both sides.
                Select Case .SelectedIndex
                    Case -1, 0
                        TPFormMain.StrSql = TPFormMain.StrSql
                    Case Else
                        TPFormMain.StrSql = TPFormMain.StrSql & " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=" & TPFormMain.intDeductorId.ToString & " And Upper(Class)=@Class)"
                End Select
            End With

            adTemp = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            ' Row 1 of the column header carries each day's date in its Tag; column 5 is the first
            ' day and the last column is the last day.
            adTemp.SelectCommand.Parameters.AddWithValue("@FromDate", sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, 5).Tag & "")
            adTemp.SelectCommand.Parameters.AddWithValue("@ToDate", sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, sprMonthlyRegister_Sheet1.ColumnCount - 1).Tag & "")
            ' @Class is always supplied, even when the class filter was not appended to the query.
            adTemp.SelectCommand.Parameters.AddWithValue("@Class", UCase(cboClass.Text))
            adTemp.Fill(dsBasicinfo, "DailyAttendance")
            ' dtBasicInfo is the in-memory copy edited below; inserts and edits go into it and
            ' reach the server only through the Update at the end.
            dtBasicInfo = dsBasicinfo.Tables!DailyAttendance

            ' Rows with an empty EmployeeID in column 0 are skipped.
            For intRowCnt = 0 To sprMonthlyRegister_Sheet1.NonEmptyRowCount - 1
                If sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text <> "" Then
                    TempSpeadOverTime = 0
                    ' MinOTHrs from the employee's first overtime row is the overtime threshold.
                    ' With no row or a null value it stays 0, so any non-negative extra time is
                    ' recorded.
                    If dsOvertime.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text.ToString & "").Length > 0 Then
                        TempSpeadOverTime = IIf(IsDBNull(dsOvertime.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text.ToString & "")(0)("MinOTHrs")), 0, dsOvertime.Tables(0).Select("EmployeeID=" & sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text.ToString & "")(0)("MinOTHrs"))
                    End If

                    ' Each column from 5 onward is one day. The row is looked up by employee and
                    ' header date, so saving the same month again edits the existing rows instead
                    ' of duplicating them.
                    For intColumnCnt = 5 To sprMonthlyRegister_Sheet1.ColumnCount - 1 'column(5) = 10/04/2014
                        StrSearch = "EmployeeID=" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text.ToString + " And AttendanceDate='" + sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColumnCnt).Tag + "'"
                        ' When no saved row exists for this employee and day, a new one is built.
                        ' The Else branch below applies the same rules to the first matching row.
                        If dtBasicInfo.Select(StrSearch).Length = 0 Then ''Insert if Record not present
                            AttCodedr = dtBasicInfo.NewRow()
                            AttCodedr("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                            AttCodedr("EmployeeID") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, 0).Text 'EmployeeID
                            AttCodedr("AttendanceDate") = sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, intColumnCnt).Tag
                            ' Hourly mode applies unless the cell holds the code in code-sheet
                            ' cell (3,1); that cell is then stored as a plain code, as in
                            ' non-hourly mode.
                            If TPFormMain.blnHourlyBasisManualAttendanceRegister And (UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text) <> UCase(sprCodeSheet_Sheet1.Cells(3, 1).Text)) Then
                                'HourlyBasisManual Attendance Register 
                                TempMinits = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Value
                                ' The cell value is read as hours.minutes. Val gives 0 for
                                ' non-numeric full-day text, so then every non-negative value
                                ' takes this branch.
                                If TempMinits >= Val(txtFullDayHrs.Text) Then
                                    AttCodedr("ActualWorkingHrs") = TempMinits
                                    ' A cell Tag equal to code-sheet cell (2,1), (2,5) or (4,1),
                                    ' compared case-insensitively, becomes the day's code. Any
                                    ' other Tag falls back to the code in (0,1) with ID 1.
                                    Select Case UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag)
                                        Case UCase(sprCodeSheet_Sheet1.Cells(2, 1).Text), UCase(sprCodeSheet_Sheet1.Cells(2, 5).Text), UCase(sprCodeSheet_Sheet1.Cells(4, 1).Text)
                                            AttCodedr("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                                            ' If the Tag has no entry in the code table, AttCodeID
                                            ' is left untouched.
                                            If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'").Length > 0 Then
                                                AttCodedr("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'")(0)("AttCodeID")
                                            End If
                                        Case Else
                                            AttCodedr("AttCode") = sprCodeSheet_Sheet1.Cells(0, 1).Text
                                            AttCodedr("AttCodeID") = 1
                                    End Select
                                    ' Overtime is the worked minutes beyond the full day: with a
                                    ' full day of 8 and a cell of 9.30, 570 - 480 = 90 minutes. It
                                    ' is kept only if it reaches the employee's MinOTHrs value,
                                    ' which is compared directly against these minutes, and it is
                                    ' stored back as 1.30.
                                    TempWorkTime = ConvertHoursToMinits(TempMinits) - ConvertHoursToMinits(Val(txtFullDayHrs.Text))
                                    If TempWorkTime >= TempSpeadOverTime Then
                                        AttCodedr("ExtraWorkingHr") = ConvertMinitsToHour(TempWorkTime)
                                    Else
                                        AttCodedr("ExtraWorkingHr") = 0
                                    End If
                                    ' Within this branch the condition always holds. WorkingHr
                                    ' therefore gets the full-day value, capping normal hours,
                                    ' while ActualWorkingHrs keeps the real figure.
                                    AttCodedr("WorkingHr") = IIf(TempMinits >= Val(txtFullDayHrs.Text), Val(txtFullDayHrs.Text), TempMinits)
                                Else
                                    ' Short day: the whole entered time becomes both actual and
                                    ' working hours.
                                    AttCodedr("ActualWorkingHrs") = TempMinits
                                    Select Case UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag)
                                        Case UCase(sprCodeSheet_Sheet1.Cells(2, 1).Text), UCase(sprCodeSheet_Sheet1.Cells(2, 5).Text), UCase(sprCodeSheet_Sheet1.Cells(4, 1).Text)
                                            AttCodedr("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                                            If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'").Length > 0 Then
                                                AttCodedr("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'")(0)("AttCodeID")
                                            End If
                                            ' For the three recognised Tag codes, the whole
                                            ' short-day time is recorded as extra hours when its
                                            ' minutes reach the threshold; for example, 4.30
                                            ' counts as 270 minutes.
                                            If ConvertHoursToMinits(TempMinits) >= TempSpeadOverTime Then
                                                AttCodedr("ExtraWorkingHr") = TempMinits
                                            Else
                                                AttCodedr("ExtraWorkingHr") = 0
                                            End If
                                        ' Any other Tag marks the short day with the code in
                                        ' (0,5), ID 5 and no extra hours.
                                        Case Else
                                            AttCodedr("AttCode") = sprCodeSheet_Sheet1.Cells(0, 5).Text
                                            AttCodedr("AttCodeID") = 5
                                            AttCodedr("ExtraWorkingHr") = 0
                                    End Select
                                    AttCodedr("WorkingHr") = TempMinits
                                End If
                            Else
                                ' Non-hourly mode: a blank cell is overwritten in the grid itself
                                ' with the code in (0,5) before that text is stored.
                                If (Trim(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text) = "") Then sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text = sprCodeSheet_Sheet1.Cells(0, 5).Text
                                AttCodedr("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text
                                ' A code not found in the code table leaves AttCodeID unchanged.
                                If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text + "'").Length > 0 Then
                                    AttCodedr("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text + "'")(0)("AttCodeID")
                                End If
                            End If
                            ' LeaveCode always takes the cell Tag, whatever the mode.
                            AttCodedr("LeaveCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                            dtBasicInfo.Rows.Add(AttCodedr)
                        Else
                            ' Same rules as the insert branch, but written to the first row
                            ' matched by StrSearch. Each assignment runs the Select again, so the
                            ' match must not depend on any column being changed here.
                            If TPFormMain.blnHourlyBasisManualAttendanceRegister And (UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text) <> UCase(sprCodeSheet_Sheet1.Cells(3, 1).Text)) Then
                                'HourlyBasisManual Attendance Register 
                                TempMinits = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Value
                                If TempMinits >= Val(txtFullDayHrs.Text) Then
                                    dtBasicInfo.Select(StrSearch)(0)("ActualWorkingHrs") = TempMinits
                                    Select Case UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag)
                                        Case UCase(sprCodeSheet_Sheet1.Cells(2, 1).Text), UCase(sprCodeSheet_Sheet1.Cells(2, 5).Text), UCase(sprCodeSheet_Sheet1.Cells(4, 1).Text)
                                            dtBasicInfo.Select(StrSearch)(0)("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                                            If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'").Length > 0 Then
                                                dtBasicInfo.Select(StrSearch)(0)("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'")(0)("AttCodeID")
                                            End If
                                        Case Else
                                            dtBasicInfo.Select(StrSearch)(0)("AttCode") = sprCodeSheet_Sheet1.Cells(0, 1).Text
                                            dtBasicInfo.Select(StrSearch)(0)("AttCodeID") = 1
                                    End Select
                                    TempWorkTime = ConvertHoursToMinits(TempMinits) - ConvertHoursToMinits(Val(txtFullDayHrs.Text))
                                    If TempWorkTime >= TempSpeadOverTime Then
                                        dtBasicInfo.Select(StrSearch)(0)("ExtraWorkingHr") = ConvertMinitsToHour(TempWorkTime)
                                    Else
                                        dtBasicInfo.Select(StrSearch)(0)("ExtraWorkingHr") = 0
                                    End If
                                    dtBasicInfo.Select(StrSearch)(0)("WorkingHr") = IIf(TempMinits >= Val(txtFullDayHrs.Text), Val(txtFullDayHrs.Text), TempMinits)
                                Else
                                    dtBasicInfo.Select(StrSearch)(0)("ActualWorkingHrs") = TempMinits
                                    Select Case UCase(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag)
                                        Case UCase(sprCodeSheet_Sheet1.Cells(2, 1).Text), UCase(sprCodeSheet_Sheet1.Cells(2, 5).Text), UCase(sprCodeSheet_Sheet1.Cells(4, 1).Text)
                                            dtBasicInfo.Select(StrSearch)(0)("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                                            If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'").Length > 0 Then
                                                dtBasicInfo.Select(StrSearch)(0)("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag + "'")(0)("AttCodeID")
                                            End If
                                            If ConvertHoursToMinits(TempMinits) >= TempSpeadOverTime Then
                                                dtBasicInfo.Select(StrSearch)(0)("ExtraWorkingHr") = TempMinits
                                            Else
                                                dtBasicInfo.Select(StrSearch)(0)("ExtraWorkingHr") = 0
                                            End If
                                        Case Else
                                            dtBasicInfo.Select(StrSearch)(0)("AttCode") = sprCodeSheet_Sheet1.Cells(0, 5).Text
                                            dtBasicInfo.Select(StrSearch)(0)("AttCodeID") = 5
                                            dtBasicInfo.Select(StrSearch)(0)("ExtraWorkingHr") = 0
                                    End Select
                                    dtBasicInfo.Select(StrSearch)(0)("WorkingHr") = TempMinits
                                End If
                            Else
                                'HourlyBasisManual Attendance Register is False
                                If (Trim(sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text) = "") Then sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text = sprCodeSheet_Sheet1.Cells(0, 5).Text
                                dtBasicInfo.Select(StrSearch)(0)("AttCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text
                                If dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text + "'").Length > 0 Then
                                    dtBasicInfo.Select(StrSearch)(0)("AttCodeID") = dsAttendanceCode.Tables(0).Select("AttCode='" + sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Text + "'")(0)("AttCodeID")
                                End If
                            End If
                            ' For an existing row, LeaveCode is overwritten with the current Tag.
                            dtBasicInfo.Select(StrSearch)(0)("LeaveCode") = sprMonthlyRegister_Sheet1.Cells(intRowCnt, intColumnCnt).Tag
                        End If
                    Next intColumnCnt
                End If
            Next intRowCnt
            ' The command builder derives INSERT and UPDATE commands from the adapter's
            ' single-table SELECT. Update then sends the rows added and edited above.
            Dim CB1 As New SqlCommandBuilder(adTemp)
            adTemp.Update(dsBasicinfo, "DailyAttendance")
        Catch ex As Exception
            LogError(ex.Message, "SaveMonthlyAttendanceRegister", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Controls are created first, and the form is then attached as an MDI child of
    ''' frmTaxProMainForm.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        ' Saving is refused only for read-only users without admin level; admins may save even in
        ' read-only mode.
        If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False Then Exit Sub
        SaveMonthlyAttendanceRegister()
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
