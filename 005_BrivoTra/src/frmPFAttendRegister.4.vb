' Fills the from-date and to-date boxes for the month picked in cboMonth, then reloads the PF
' attendance register for that range. The range is built as "dd/MM/yyyy" text from the month
' number returned by FindMonth, the two years in cboFinancialYear (first four characters for the
' earlier year, last four for the later), and the shared month-cycle settings strMonthStart,
' strMonthEnd and MonthStartStatuas. Next it reads the deductor's month settings from [Deductor FY
' Range Info] for strFY and builds strStartDate and strEndDate from them. Errors at any step close
' the open reader, are logged, and leave through the same exit that restores the cursor.
Imports System.Data.SqlClient
Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form


    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged

        ' Any runtime error, such as a short strFY or a bad date conversion, jumps to Err_Handler,
        ' so the rest of the method runs without local checks.
        On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor

        Dim myrecordset As SqlDataReader
        Dim cmdspmodule As New SqlCommand
        Dim x As String
        Dim u As String
        Dim strStartDate As String
        Dim strEndDate As String

        ' Stops on an empty or cleared selection, which happens while the combo is being refilled,
        ' before any date or database work is done.
        If (cboMonth.Text = vbNullString) Or (cboMonth.SelectedIndex = -1) Then GoTo Exit_Handler

        Dim intMonth As Integer
        ' FindMonth receives the upper-cased month name and returns the calendar month number used
        ' in every date string below.
        intMonth = FindMonth(UCase(cboMonth.Text))
        ' The layout of the month list is set by TPFormMain.intMonthRange: with value 2 the later
        ' calendar year starts after index 8, otherwise after index 9. Items past that index take
        ' the last four characters of cboFinancialYear as their year, and earlier items take the
        ' first four.
        If TPFormMain.intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                If strMonthEnd = "Month End" Then
                    ' The "Month End" cycle runs from the 1st to the last day of the same month.
                    ' Month numbers are zero-padded, so 4 becomes "04".
                    x = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Dim dtvar As Integer
                    ' DaysInMonth returns the true last day, leap years included, so month 2 gives
                    ' 28 or 29 depending on the year.
                    dtvar = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intMonth)
                    u = dtvar.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)

                Else
                    ' MonthStartStatuas = 1 means the cycle starts in the selected month and ends
                    ' in the next one. Example: strMonthStart "21", strMonthEnd "20", month 5
                    ' gives x = "21/05/<year>" and u = "20/06/<year>".
                    If MonthStartStatuas = 1 Then
                        x = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        u = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        ' Otherwise the cycle starts in the month before. January wraps back to
                        ' December, taking the earlier year from the left of cboFinancialYear.
                        If intMonth = 1 Then
                            x = strMonthStart & "/" & "12" & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            x = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        u = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If

            Else

                If strMonthEnd = "Month End" Then
                    x = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    Dim dtvar As Integer
                    dtvar = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intMonth)
                    u = dtvar.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        x = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' December's cycle ends in January, so the month is "01" and the year
                        ' switches to the later year on the right of cboFinancialYear.
                        If intMonth = 12 Then
                            u = strMonthEnd & "/" & "01" & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            u = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' For month 4 the previous month is written directly as "03" in the
                        ' earlier year. For other months it is the month number minus 1, padded.
                        If intMonth = 4 Then
                            x = strMonthStart & "/" & "03" & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            x = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        u = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)

                    End If
                End If
            End If

        Else
            ' Same four-way choice as above. The only difference is that the later-year months
            ' start after index 9.
            If cboMonth.SelectedIndex > 9 Then

                If strMonthEnd = "Month End" Then
                    x = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Dim dtvar As Integer
                    dtvar = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intMonth)
                    u = dtvar.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)

                Else
                    If MonthStartStatuas = 1 Then
                        x = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        ' For February with a next-month end, the end month is written directly as
                        ' "03" in the later year.
                        If intMonth = 2 Then
                            u = strMonthEnd & "/" & "03" & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            u = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' As above, January's start wraps back to December of the earlier year.
                        If intMonth = 1 Then
                            x = strMonthStart & "/" & "12" & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            x = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        u = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)

                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    x = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    Dim dtvar As Integer
                    dtvar = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intMonth)
                    u = dtvar.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        x = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' December again crosses into January of the later year.
                        If intMonth = 12 Then
                            u = strMonthEnd & "/" & "01" & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            u = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' For March the start month is written directly as "02" in the earlier
                        ' year.
                        If intMonth = 3 Then
                            x = strMonthStart & "/" & "02" & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            x = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        u = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        End If

        StrSql = ""
        ' Picks the deductor's row for the latest financial year that does not exceed the
        ' requested one. A setting saved for an earlier year therefore still applies to later
        ' years until a newer row is added.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = @DeductorAssesseeNo And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear <= @FinancialYear)"

        Dim sqlcmd As New SqlCommand(StrSql, cnTpForms)
        sqlcmd.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        ' strFY must be at least nine characters: the first year at 0-3 and the later year at 5-8.
        ' A shorter value raises an error and goes to Err_Handler.
        sqlcmd.Parameters.AddWithValue("@FinancialYear", strFY.Substring(0, 4))


        myrecordset = sqlcmd.ExecuteReader()


        Dim bytMonthOf As Byte
        If myrecordset.Read = True Then
            ' A NULL start day falls back to "01". A NULL MonthEndAT falls back to the day count
            ' of month (index + 1): index 1 uses the later year of strFY, and every other index
            ' uses the earlier year.
            strStartDate = IIf(IsDBNull(myrecordset("MonthStartFrom")), "01", myrecordset("MonthStartFrom"))
            If cboMonth.SelectedIndex = 1 Then
                strEndDate = IIf(IsDBNull(myrecordset("MonthEndAT")), CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(5, 4))), cboMonth.SelectedIndex + 1)), myrecordset("MonthEndAT"))
            Else
                strEndDate = IIf(IsDBNull(myrecordset("MonthEndAT")), CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(0, 4))), cboMonth.SelectedIndex + 1)), myrecordset("MonthEndAT"))
            End If
            ' MonthOf defaults to 1 when NULL. In the Select below, 0 moves the start one month
            ' back and any other value keeps start and end in the same month.
            bytMonthOf = IIf(IsDBNull(myrecordset("MonthOf")), 1, myrecordset("MonthOf"))
        Else
            ' With no settings row, the defaults are the 1st through month end, in the same month.
            strStartDate = "01"
            strEndDate = "Month End"
            bytMonthOf = 1
        End If

        ' The stored text "Month End" is replaced by the real last day, using the same
        ' index-and-year rule as the NULL fallback above.
        If strEndDate = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strEndDate = DateTime.DaysInMonth(CInt(Val(strFY.Substring(5, 4))), cboMonth.SelectedIndex + 1)
            Else
                strEndDate = DateTime.DaysInMonth(CInt(Val(strFY.Substring(0, 4))), cboMonth.SelectedIndex + 1)
            End If

        End If
        ' The reader is closed here so the shared connection cnTpForms is free before
        ' LoadPFAttendReg runs.
        myrecordset.Close()
        ' Unlike FindMonth above, this block uses SelectedIndex + 1 as the month number, without
        ' zero padding.
        Select Case cboMonth.SelectedIndex
            Case 0
                If bytMonthOf = 0 Then
                    ' For index 0 with MonthOf 0, the start moves to December of the earlier year
                    ' and the end stays in month 1 of the later year.
                    strStartDate = strStartDate & "/" & "12" & "/" & strFY.Substring(0, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            ' Indexes 1 and 2 take the later year from strFY. With MonthOf 0, the start month is
            ' the index itself, one before the end month.
            Case 1, 2
                If bytMonthOf = 0 Then
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(5, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            ' From index 3 on, the earlier year of strFY is used. With MonthOf 0, the start month
            ' again equals the index.
            Case 3
                If bytMonthOf = 0 Then
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex & "/" & Val(strFY.Substring(0, 4))
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(0, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strStartDate = strStartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strEndDate = strEndDate & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
        End Select


        ' The boxes are updated only when the built text parses as a date under the current
        ' culture, so an unusable x or u leaves the previous value in place. Each value is
        ' re-formatted as dd/MM/yyyy.
        If IsDate(x) = True Then mskDateFrom.Text = CDate(x).ToString("dd/MM/yyyy")
        If IsDate(u) = True Then mskDateTo.Text = CDate(u).ToString("dd/MM/yyyy")


        If cboMonth.SelectedIndex = -1 Then Exit Sub
        ' The register reloads only after both date boxes hold the new range.
        LoadPFAttendReg()
Exit_Handler:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        ' The reader may be open if the error came after ExecuteReader. Closing it keeps the
        ' shared connection usable for the next selection.
        If myrecordset IsNot Nothing AndAlso Not myrecordset.IsClosed Then myrecordset.Close()
        ' The error is logged under the frmAttendanceRegister label. Resume then continues at
        ' Exit_Handler, so the cursor is restored even after a failure.
        Errors.LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        Resume Exit_Handler

    End Sub

End Class
