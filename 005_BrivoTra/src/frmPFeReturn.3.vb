' When a month is picked in the PF return form, this handler works out the start and end dates for
' that month. It writes them into the two masked date boxes and then reloads the return details.
' The range comes from form-level settings: intMonthRange and the combo index decide which half of
' the financial-year text supplies the year. strMonthEnd, strMonthStart and MonthStartStatuas
' decide between a calendar month and a cycle that spans two months. A second pair of start and
' end strings is derived from the deductor's saved month settings, read through the shared
' cnTpForms connection, and errors are logged before execution rejoins the label that restores the
' cursor.
Imports System.Data.OleDb
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports clsSMS
Imports TaxPro.SubFunctions
Imports RestSharp
Imports TaxPro.Common
Imports Newtonsoft.Json
Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dates are built as dd/MM/yyyy strings. The year part is the first four characters of
    ''' cboFinancialYear.Text for earlier entries in the list and the last four characters for later
    ''' ones, so that text is expected to hold two four-digit years.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Dim strDateFrom As String
        Dim strDateTo As String

        ' Any runtime error from here on jumps to Errlabel, which closes an open reader, logs the
        ' error and resumes at Resume_Next.
        On Error GoTo Errlabel
        Me.Cursor = Cursors.WaitCursor

        Dim cmdMonth As New SqlCommand

        Dim rsMonth As SqlDataReader
        Dim strMS As String
        Dim strME As String
        Dim bytMO As Byte
        Dim intMonth, intYear, intML As Integer

        ' With no selection there is nothing to compute, so control skips straight to the cursor
        ' reset.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then
            GoTo Resume_Next
        End If

        ' intMonth is used below as a calendar month number from 1 to 12, including as the month
        ' argument to DateTime.DaysInMonth.
        intMonth = FindMonth(UCase(cboMonth.Text))

        ' With intMonthRange 2, indices above 8 take the later year. Otherwise the cutoff is above
        ' 9. Each branch repeats the same three cases with its own choice of year and its own
        ' wrap-around months.
        If intMonthRange = 2 Then

            If cboMonth.SelectedIndex > 8 Then

                ' "Month End" means a plain calendar month. For intMonth 4 this yields 01/04 to
                ' 30/04 of the chosen year, with the last day taken from DaysInMonth so February
                ' follows leap years.
                If strMonthEnd = "Month End" Then
                    ' IIf pads a one-digit month with a leading zero so the string keeps the
                    ' dd/MM/yyyy shape.
                    strDateFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                    intML = DateTime.DaysInMonth(VB.Right(cboFinancialYear.Text, 4), intMonth)
                    strDateTo = intML.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                Else

                    ' MonthStartStatuas 1 starts the cycle in the selected month and ends it in
                    ' the next month. Any other value starts it in the previous month and ends it
                    ' in the selected one. For example, strMonthStart 21, strMonthEnd 20, intMonth
                    ' 5 and status 0 give 21/04 to 20/05.
                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                        strDateTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                    Else
                        ' January's previous month is December of the earlier year, so month 12
                        ' and the left year part are used instead of month 0.
                        If intMonth = 1 Then
                            strDateFrom = strMonthStart & "/12/" & VB.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                        End If
                        strDateTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                    End If

                End If
            Else

                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                    intML = DateTime.DaysInMonth(VB.Left(cboFinancialYear.Text, 4), intMonth)
                    strDateTo = intML.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                Else

                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)


                        ' December's next month is January of the later year, so the end wraps to
                        ' month 01 and takes the right year part.
                        If intMonth = 12 Then
                            strDateTo = strMonthEnd & "/01/" & VB.Right(cboFinancialYear.Text, 4)
                        Else
                            strDateTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                        End If

                    Else
                        ' For April the previous month is written directly as 03 with the earlier
                        ' year.
                        If intMonth = 4 Then
                            strDateFrom = strMonthStart & "/03/" & VB.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)

                        End If
                        strDateTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                    End If


                End If
            End If
        Else
            ' Outside range mode 2, the later year applies only from index 10 onward.
            If cboMonth.SelectedIndex > 9 Then


                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                    intML = DateTime.DaysInMonth(VB.Right(cboFinancialYear.Text, 4), intMonth)
                    strDateTo = intML.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                Else

                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)

                        ' For February the next month is written directly as 03 with the later
                        ' year.
                        If intMonth = 2 Then
                            strDateTo = strMonthEnd & "/03/" & VB.Right(cboFinancialYear.Text, 4)
                        Else
                            strDateTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                        End If

                    Else
                        If intMonth = 1 Then
                            strDateFrom = strMonthStart & "/12/" & VB.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                        End If
                        strDateTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Right(cboFinancialYear.Text, 4)
                    End If

                End If
            Else
                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                    intML = DateTime.DaysInMonth(VB.Left(cboFinancialYear.Text, 4), intMonth)
                    strDateTo = intML.ToString & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                Else


                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                        If intMonth = 12 Then
                            strDateTo = strMonthEnd & "/01/" & VB.Right(cboFinancialYear.Text, 4)
                        Else
                            strDateTo = strMonthEnd & "/" & IIf(Len((intMonth + 1).ToString) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                        End If

                    Else
                        ' For March the previous month is written directly as 02 with the earlier
                        ' year.
                        If intMonth = 3 Then
                            strDateFrom = strMonthStart & "/02/" & VB.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart & "/" & IIf(Len((intMonth - 1).ToString) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                        End If
                        strDateTo = strMonthEnd & "/" & IIf(Len(intMonth.ToString) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & VB.Left(cboFinancialYear.Text, 4)
                    End If

                End If
            End If
        End If

        StrSql = ""
        ' The subquery picks this deductor's most recent settings row whose FinancialYear does not
        ' exceed the selected first year. Settings therefore carry forward until a newer year
        ' overrides them.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = @DeductorAssesseeNo And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear <= @FinancialYear)"

        cmdMonth = New SqlCommand(StrSql, cnTpForms)
        cmdMonth.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        ' strFY is read as two four-digit years separated by one character: Substring(0,4) is the
        ' first year and Substring(5,4) is the second.
        cmdMonth.Parameters.AddWithValue("@FinancialYear", strFY.Substring(0, 4))
        rsMonth = cmdMonth.ExecuteReader
        If rsMonth.Read Then
            ' Null columns fall back to day 01, the month's length and MonthOf 1. IIf evaluates
            ' both arguments, so DaysInMonth runs even when the column holds a value.
            strMS = IIf(IsDBNull(rsMonth("MonthStartFrom")), "01", rsMonth("MonthStartFrom"))
            ' Index 1 is treated as month 2, so its length is taken from the second year of strFY,
            ' the year that month falls in. Other indices use the first year.
            If cboMonth.SelectedIndex = 1 Then
                strME = IIf(IsDBNull(rsMonth("MonthEndAT")), System.DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1), rsMonth("MonthEndAT"))
            Else
                strME = IIf(IsDBNull(rsMonth("MonthEndAT")), System.DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1), rsMonth("MonthEndAT"))
            End If
            bytMO = IIf(IsDBNull(rsMonth("MonthOf")), 1, rsMonth("MonthOf"))
        Else
            ' Without any settings row, the defaults describe a calendar month starting on day 01.
            strMS = "01"
            strME = "Month End"
            bytMO = 1
        End If
        ' "Month End", whether defaulted or stored, is replaced by the actual last day so the
        ' value can be joined into a date string.
        If strME = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strME = System.DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)
            Else
                strME = System.DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)
            End If
        End If
        ' The reader is closed here so it is not left open on the shared connection while the
        ' later load runs.
        rsMonth.Close()


        ' Here SelectedIndex + 1 is taken as the month number. bytMO 0 starts the range in the
        ' month before, and any other value keeps start and end in the same month. Indices 0 to 2
        ' use the second year of strFY and the rest use the first.
        Select Case cboMonth.SelectedIndex
            Case 0
                ' For index 0 with bytMO 0, the previous month is December of the first year while
                ' the end stays in month 1 of the second year.
                If bytMO = 0 Then
                    strMS = strMS & "/" & "12" & "/" & strFY.Substring(0, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                Else
                    strMS = strMS & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                End If
            Case 1, 2
                If bytMO = 0 Then
                    strMS = strMS & "/" & cboMonth.SelectedIndex.ToString & "/" & strFY.Substring(5, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                Else


                    strMS = strMS & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(5, 4)
                End If
            Case 3
                If bytMO = 0 Then
                    strMS = strMS & "/" & cboMonth.SelectedIndex.ToString & "/" & Val(strFY.Substring(0, 4))
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                Else
                    strMS = strMS & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                End If

            Case Else

                If bytMO = 0 Then
                    strMS = strMS & "/" & cboMonth.SelectedIndex.ToString & "/" & strFY.Substring(0, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                Else
                    strMS = strMS & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                    strME = strME & "/" & (cboMonth.SelectedIndex + 1).ToString & "/" & strFY.Substring(0, 4)
                End If
        End Select

        ' Only strings that parse as dates are written, so an invalid combination leaves the
        ' boxes' previous text. CDate follows the current culture, so these dd/MM/yyyy strings
        ' rely on a day-first setting to be read correctly.
        If IsDate(strDateFrom) Then
            mskDateFrom.Text = CDate(strDateFrom).ToString("dd/MM/yyyy")
        End If
        If IsDate(strDateTo) Then
            mskDateTo.Text = CDate(strDateTo).ToString("dd/MM/yyyy")
        End If

        If cboMonth.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' The return details are reloaded only after both date boxes hold the new range.
        LoadPFReturnDetails()
Resume_Next:
        Me.Cursor = Cursors.Default
        Exit Sub
Errlabel:
        ' Depending on where the error struck, the reader may be unassigned or already closed,
        ' hence both checks.
        If rsMonth IsNot Nothing AndAlso Not rsMonth.IsClosed Then rsMonth.Close()
        LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        ' Resume clears the error state and continues at Resume_Next, which restores the normal
        ' cursor.
        Resume Resume_Next
    End Sub

End Class
