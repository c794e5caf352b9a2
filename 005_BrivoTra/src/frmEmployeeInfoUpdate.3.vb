' Recomputes the date range when a month is picked in cboMonth, then reloads employee details. The
' month number, the financial-year combo and the form-level values strMonthStart, strMonthEnd and
' MonthStartStatuas choose one of three kinds of period. TPFormMain.intMonthRange and the combo
' index decide which half of the year text supplies the year. The handler also reads the
' deductor's month settings from [Deductor FY Range Info] over TPFormMain.cnTpForms, so that
' connection must already be open. The results go into mskDateFrom and mskDateTo as dd/MM/yyyy
' before LoadEmployeeDetails runs; errors are logged and finish in the same cleanup as a normal
' exit.
Imports System.Data.SqlClient
Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Any runtime error from here on jumps to Err, and the date boxes then keep their previous
        ' text. One example is CDate rejecting a built date such as 31/04/2024 when strMonthEnd is
        ' 31 and the following month is April.
        On Error GoTo Err
        ' The wait cursor is undone at EndSub, which both the early GoTo exits and the Resume in
        ' the error handler reach.
        Me.Cursor = Cursors.WaitCursor
        Dim StartDate As String
        Dim EndDate As String
        Dim props As New SqlCommand
        Dim dtrMonth As SqlDataReader

        ' Selection changes raised while blnFormLoad is True are ignored, so filling the combo
        ' during form load starts no date calculation and no reload.
        If blnFormLoad = True Then GoTo EndSub
        ' A cleared selection gives SelectedIndex -1; leaving here keeps FindMonth and the date
        ' arithmetic from running on empty text.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then GoTo EndSub

        ' intMonth is the month number used in every date string below. The repeated IIf(Len(...)
        ' = 1, "0" & ...) pattern pads single digits with a leading zero, so 4 becomes "04".
        Dim intMonth As Integer = FindMonth(UCase(cboMonth.Text))

        Dim strDaysMonth As String
        Dim intDaysMonth As Integer

        ' With intMonthRange 2, combo items from index 9 onward take their year from the last four
        ' characters of cboFinancialYear.Text and earlier items from the first four; otherwise the
        ' switch happens at index 10. For a year text that starts with 2023 and ends with 2024,
        ' index 9 gives 2024 here but 2023 in the other layout.
        If TPFormMain.intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                ' "Month End" means a plain calendar month, from the 1st to the last day given by
                ' DateTime.DaysInMonth, which allows for leap years: month 2 of 2024 gives
                ' 01/02/2024 to 29/02/2024.
                If strMonthEnd = "Month End" Then
                    ' CDate reads the built day/month/year text using the current culture's date
                    ' order, so these strings are only read as intended under a day-first
                    ' short-date setting.
                    StartDate = CDate("01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    intDaysMonth = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), intMonth)
                    EndDate = CDate(intDaysMonth.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                ElseIf MonthStartStatuas = 1 Then
                    ' With MonthStartStatuas 1 the period starts on day strMonthStart of the
                    ' chosen month and ends on day strMonthEnd of the next month. For example,
                    ' start 26 and end 25 for month 5 give 26/05 to 25/06 of the same year.
                    StartDate = CDate(strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    strDaysMonth = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString)
                    EndDate = CDate(strDaysMonth & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                Else
                    ' In this case the period ends in the chosen month and starts in the previous
                    ' one. January wraps back to December, whose year comes from the first four
                    ' characters of the year text rather than the last.
                    If intMonth = 1 Then
                        StartDate = CDate(strMonthStart & "/12/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        StartDate = CDate(strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                    EndDate = CDate(strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                End If
            Else
                If strMonthEnd = "Month End" Then
                    StartDate = CDate("01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    ' DaysInMonth gets the year as text and relies on implicit conversion to
                    ' Integer; a year part that is not numeric throws and goes to Err.
                    intDaysMonth = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), intMonth)
                    EndDate = CDate(intDaysMonth.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                ElseIf MonthStartStatuas = 1 Then
                    StartDate = CDate(strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    ' The month after December is January, so the end date uses month 01 and the
                    ' later year from the last four characters.
                    If intMonth = 12 Then
                        EndDate = CDate(strMonthEnd & "/01/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        strDaysMonth = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString)
                        EndDate = CDate(strDaysMonth & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                Else
                    If intMonth = 4 Then
                        StartDate = CDate(strMonthStart & "/03/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        StartDate = CDate(strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                    EndDate = CDate(strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                End If
            End If
        Else
            ' These are the same three kinds of period as in the intMonthRange 2 branch; only the
            ' index where the later year starts to apply is different.
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    StartDate = CDate("01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    intDaysMonth = DateTime.DaysInMonth(Strings.Right(cboFinancialYear.Text, 4), intMonth)
                    EndDate = CDate(intDaysMonth.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                ElseIf MonthStartStatuas = 1 Then
                    StartDate = CDate(strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    If intMonth = 2 Then
                        EndDate = CDate(strMonthEnd & "/03/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        strDaysMonth = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString)
                        EndDate = CDate(strDaysMonth & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                Else
                    If intMonth = 1 Then
                        StartDate = CDate(strMonthStart & "/12/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        StartDate = CDate(strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                    EndDate = CDate(strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                End If
            Else
                If strMonthEnd = "Month End" Then
                    StartDate = CDate("01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    intDaysMonth = DateTime.DaysInMonth(Strings.Left(cboFinancialYear.Text, 4), intMonth)
                    EndDate = CDate(intDaysMonth.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                ElseIf MonthStartStatuas = 1 Then
                    StartDate = CDate(strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    If intMonth = 12 Then
                        EndDate = CDate(strMonthEnd & "/01/" & Strings.Right(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        strDaysMonth = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString)
                        EndDate = CDate(strDaysMonth & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                Else
                    If intMonth = 3 Then
                        StartDate = CDate(strMonthStart & "/02/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    Else
                        StartDate = CDate(strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                    End If
                    EndDate = CDate(strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Strings.Left(cboFinancialYear.Text, 4)).ToShortDateString
                End If
            End If
        End If

        ' The query picks this deductor's settings row with the greatest FinancialYear not later
        ' than the first four characters of strFY, so a year without its own row takes the latest
        ' earlier one. Both uses of @DeductorAssesseeNo share one parameter.
        TPFormMain.StrSql = ""
        TPFormMain.StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = @DeductorAssesseeNo And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear <= @FinancialYear)"
        props = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        props.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        ' strFY must hold at least nine characters, because Substring(0, 4) and Substring(5, 4)
        ' below read its two years; a shorter value throws and is handled at Err.
        props.Parameters.AddWithValue("@FinancialYear", strFY.Substring(0, 4))
        dtrMonth = props.ExecuteReader
        Dim strMonthFrom As String
        Dim strMonthTo As String
        Dim bytMonthOf As Byte
        ' When a column is null, defaults are used: day "01", the month's last day and MonthOf 1.
        ' When no row exists at all, the same defaults apply except that "Month End" is stored as
        ' a marker and resolved below.
        If dtrMonth.Read Then
            strMonthFrom = IIf(IsDBNull(dtrMonth("MonthStartFrom")), "01", dtrMonth("MonthStartFrom"))
            If cboMonth.SelectedIndex = 1 Then
                ' IIf evaluates both of its arguments, so DaysInMonth runs even when MonthEndAT
                ' has a value. The month passed is SelectedIndex + 1 (index 1 gives month 2), and
                ' index 1 is the only one that takes its year from the second half of strFY.
                strMonthTo = IIf(IsDBNull(dtrMonth("MonthEndAT")), CStr(Date.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)), dtrMonth("MonthEndAT"))
            Else
                strMonthTo = IIf(IsDBNull(dtrMonth("MonthEndAT")), CStr(Date.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)), dtrMonth("MonthEndAT"))
            End If
            bytMonthOf = IIf(IsDBNull(dtrMonth("MonthOf")), 1, dtrMonth("MonthOf"))
        Else
            strMonthFrom = "01"
            strMonthTo = "Month End"
            bytMonthOf = 1
        End If

        ' The "Month End" marker, whether it came from the default or from the table, becomes the
        ' day count of month SelectedIndex + 1.
        If strMonthTo = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strMonthTo = Date.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)
            Else
                strMonthTo = Date.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)
            End If
        End If
        ' Closing the reader here frees TPFormMain.cnTpForms for later commands, since a
        ' connection without multiple active result sets allows only one open reader at a time.
        dtrMonth.Close()

        ' Builds day/month/year text from the settings that were read. MonthOf 0 moves the start
        ' back one month, with index 0 going back to December of the first year; any other value
        ' keeps the start and end in month SelectedIndex + 1. Indexes 0 to 2 use the second year
        ' of strFY and all higher indexes use the first.
        Select Case cboMonth.SelectedIndex
            Case 0
                If bytMonthOf = 0 Then

                    strMonthFrom = strMonthFrom & "/12/" & strFY.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                Else
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                End If
            Case 1, 2
                If bytMonthOf = 0 Then
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex).ToString & "/" & strFY.Substring(5, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                Else
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                End If

            Case 3
                If bytMonthOf = 0 Then
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex).ToString & "/" & Val(strFY.Substring(0, 4))
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                Else
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex).ToString & "/" & strFY.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                Else
                    strMonthFrom = strMonthFrom & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                End If
        End Select
        ' The short-date text from above is parsed back and written as dd/MM/yyyy, so the masked
        ' box gets a fixed day-month-year layout whatever the culture's short-date pattern is.
        If IsDate(StartDate) Then mskDateFrom.Text = CDate(StartDate).ToString("dd/MM/yyyy")
        If IsDate(EndDate) Then mskDateTo.Text = CDate(EndDate).ToString("dd/MM/yyyy")
        ' LoadEmployeeDetails runs only after both date boxes are updated; it does not run on the
        ' early-exit or error paths.
        LoadEmployeeDetails()
' Early exits at the top arrive here before any reader exists, so dtrMonth is still Nothing, which
' the check below allows for.
EndSub:
        ' A failure while the reader is open skips its Close above, so it is closed here.
        If dtrMonth IsNot Nothing AndAlso Not dtrMonth.IsClosed Then dtrMonth.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        ' After logging, Resume EndSub clears the error state and continues at the cleanup, so the
        ' reader is closed and the cursor restored.
        Call LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        Resume EndSub
    End Sub
End Class
