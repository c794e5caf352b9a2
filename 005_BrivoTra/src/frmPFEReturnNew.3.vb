' When a month is picked, the form works out a from/to date window for that month inside the
' selected financial year and writes it into the two masked date boxes. It then reloads either the
' regular or the arrear ECR details, depending on cboECRType. The window rule comes from shared
' state: TPFormMain.intMonthRange and the form's strMonthStart, strMonthEnd and MonthStartStatuas.
' The month's position in the list decides which year of cboFinancialYear is used. The
' salary-details button uses the same ECR type to pick which PF fill routine runs.
Imports CALVIVAN.CISSpread
Imports CALVIVAN.CISpdSch
Imports Microsoft.Office.Interop

Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the date window as day/month/year strings before any data is loaded, so the ECR
    ''' loaders at the end see mskDateFrom and mskDateTo already set for the chosen month.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Any runtime error jumps to Errhand, which closes an open reader, logs the error and
        ' resumes at ExitHandler so the wait cursor is always reset.
        On Error GoTo Errhand
        Me.Cursor = Cursors.WaitCursor
        Dim drn As SqlClient.SqlDataReader

        Dim cmd As New SqlClient.SqlCommand
        ' With no month selected the handler only restores the cursor. Clearing the combo also
        ' raises this event, so this is the path for that case.
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then GoTo ExitHandler


        Dim strDaysCount, strDatefrom, strMonthEndCount As String
        Dim bytMonthOf As Byte
        Dim strStartFrom, strMonthTo As String
        Dim intStartDate, intEndDate As Integer

        Dim intMonth As Integer
        'changes for Specific Financial year
        intMonth = FindMonth(UCase(cboMonth.Text))
        ' Both range modes split the list into an early part and a late part. Items past the
        ' threshold (index 9 and up when intMonthRange is 2, index 10 and up otherwise) take their
        ' year from the last four characters of cboFinancialYear. Earlier items take it from the
        ' first four.
        If TPFormMain.intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                ' The marker "Month End" means a plain calendar month, from the 1st to the last
                ' day. DaysInMonth handles leap years: February with year 2016 gives "01/02/2016"
                ' to "29/02/2016".
                If strMonthEnd = "Month End" Then
                    strDatefrom = "01/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                    intStartDate = DateTime.DaysInMonth((CType((Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), Integer)), intMonth)
                    strMonthEndCount = IIf((Len(intMonth.ToString)) = 1, intStartDate.ToString & "/" & "0" & intMonth.ToString, intStartDate.ToString & "/" & intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                Else
                    ' When MonthStartStatuas is 1, the window opens on strMonthStart in the chosen
                    ' month and closes on strMonthEnd in the next month. Otherwise it opens in the
                    ' previous month and closes in the chosen one.
                    If MonthStartStatuas = 1 Then
                        strDatefrom = strMonthStart & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        strMonthEndCount = strMonthEnd & "/" & IIf((Len((intMonth + 1).ToString)) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                    Else
                        ' January's previous month is December of the first year. For year text
                        ' like "2015-2016", with start day 26 and end day 25, this gives
                        ' "26/12/2015" to "25/01/2016".
                        If intMonth = 1 Then
                            strDatefrom = strMonthStart & "/12" & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        Else
                            strDatefrom = strMonthStart & "/" & IIf((Len((intMonth - 1).ToString)) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        End If
                        strMonthEndCount = strMonthEnd & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                    End If
                End If
            Else
                ' Same three rules as above, but for the early part of the list, so the first four
                ' characters give the year.
                If strMonthEnd = "Month End" Then
                    strDatefrom = "01/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                    intStartDate = DateTime.DaysInMonth((CType((Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), Integer)), intMonth)
                    strMonthEndCount = IIf((Len(intMonth.ToString)) = 1, intStartDate.ToString & "/" & "0" & intMonth.ToString, intStartDate.ToString & "/" & intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                Else
                    If MonthStartStatuas = 1 Then
                        strDatefrom = strMonthStart & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        ' December's following month wraps to January, and that end date takes the
                        ' last four characters as its year.
                        If intMonth = 12 Then
                            strMonthEndCount = strMonthEnd & "/" & "01" & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        Else
                            strMonthEndCount = strMonthEnd & "/" & IIf((Len((intMonth + 1).ToString)) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        End If
                    Else
                        If intMonth = 4 Then
                            strDatefrom = strMonthStart & "/" & "03" & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        Else
                            strDatefrom = strMonthStart & "/" & IIf((Len((intMonth - 1).ToString)) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        End If
                        strMonthEndCount = strMonthEnd & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                    End If
                End If
            End If
        Else
            ' In this range mode the late part begins one item later than in the branch above; the
            ' date rules are the same.
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    strDatefrom = "01/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                    intStartDate = DateTime.DaysInMonth((CType((Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), Integer)), intMonth)
                    strMonthEndCount = IIf((Len(intMonth.ToString)) = 1, intStartDate.ToString & "/" & "0" & intMonth.ToString, intStartDate.ToString & "/" & intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                Else
                    If MonthStartStatuas = 1 Then
                        strDatefrom = strMonthStart & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        If intMonth = 2 Then
                            strMonthEndCount = strMonthEnd & "/" & "03" & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        Else
                            strMonthEndCount = strMonthEnd & "/" & IIf((Len((intMonth + 1).ToString)) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        End If
                    Else
                        If intMonth = 1 Then
                            strDatefrom = strMonthStart & "/12" & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        Else
                            strDatefrom = strMonthStart & "/" & IIf((Len((intMonth - 1).ToString)) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        End If
                        strMonthEndCount = strMonthEnd & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    strDatefrom = "01/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                    intStartDate = DateTime.DaysInMonth((CType((Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), Integer)), intMonth)
                    strMonthEndCount = IIf((Len(intMonth.ToString)) = 1, intStartDate.ToString & "/" & "0" & intMonth.ToString, intStartDate.ToString & "/" & intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                Else
                    If MonthStartStatuas = 1 Then
                        strDatefrom = strMonthStart & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        ' Same December-to-January wrap as in the other range mode.
                        If intMonth = 12 Then
                            strMonthEndCount = strMonthEnd & "/" & "01" & "/" & CType(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), String)
                        Else
                            strMonthEndCount = strMonthEnd & "/" & IIf((Len((intMonth + 1).ToString)) = 1, "0" & (intMonth + 1).ToString, (intMonth + 1).ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        End If
                    Else
                        If intMonth = 3 Then
                            strDatefrom = strMonthStart & "/02" & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        Else
                            strDatefrom = strMonthStart & "/" & IIf((Len((intMonth - 1).ToString)) = 1, "0" & (intMonth - 1).ToString, (intMonth - 1).ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                        End If
                        strMonthEndCount = strMonthEnd & "/" & IIf((Len(intMonth.ToString)) = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), String)
                    End If
                End If
            End If
        End If


        ' Reads the deductor's range row for the latest financial year that is not after the
        ' selected start year. An older row therefore still applies to later years. The command
        ' uses the shared connection, which must already be open.
        TPFormMain.StrSql = ""
        TPFormMain.StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = @DeductorAssesseeNo And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear <= @FinancialYear)"
        cmd = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        cmd.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        ' Only the first four characters of the year text are passed, so the comparison is against
        ' the start year.
        cmd.Parameters.AddWithValue("@FinancialYear", cboFinancialYear.Text.Substring(0, 4))

        drn = cmd.ExecuteReader
        If drn.Read Then
            ' Missing columns fall back to start day "01", a calendar month end and MonthOf 1. IIf
            ' evaluates both branches, so DaysInMonth runs even when MonthEndAT has a value, and
            ' year text that cannot be read raises an error here.
            strStartFrom = CType(IIf(IsDBNull(drn("MonthStartFrom")), "01", drn("MonthStartFrom")), String)
            ' Index 1 is looked up as month 2 in the second year (characters 5 to 8), so February
            ' gets its leap-year length. "2015-2016" gives 29.
            If cboMonth.SelectedIndex = 1 Then
                strMonthTo = CType(IIf(IsDBNull(drn("MonthEndAT")), CType(DateTime.DaysInMonth(CInt(Val(cboFinancialYear.Text.Substring(5, 4))), cboMonth.SelectedIndex + 1), String), drn("MonthEndAT")), String)
            Else
                strMonthTo = CType(IIf(IsDBNull(drn("MonthEndAT")), CType(DateTime.DaysInMonth(CInt(Val(cboFinancialYear.Text.Substring(0, 4))), cboMonth.SelectedIndex + 1), String), drn("MonthEndAT")), String)
            End If
            bytMonthOf = CType(IIf(IsDBNull(drn("MonthOf")), 1, drn("MonthOf")), Byte)
        Else
            ' With no range row, the defaults describe a plain calendar month starting on the 1st.
            strStartFrom = "01"
            strMonthTo = "Month End"
            bytMonthOf = 1
        End If
        ' The "Month End" marker, whether stored or defaulted, is replaced by the real last day of
        ' the month found from the list position.
        If strMonthTo = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strMonthTo = CType(DateTime.DaysInMonth(CInt(Val(cboFinancialYear.Text.Substring(5, 4))), cboMonth.SelectedIndex + 1), String)
            Else
                strMonthTo = CType(DateTime.DaysInMonth(CInt(Val(cboFinancialYear.Text.Substring(0, 4))), cboMonth.SelectedIndex + 1), String)
            End If
        End If
        ' The reader is closed before the ECR loaders run, because they may issue their own
        ' commands on the same connection.
        drn.Close()

        ' The month number here is the list index plus one. When bytMonthOf is 0, the start falls
        ' in the previous month (the bare index); otherwise start and end share a month. Indexes 0
        ' to 2 use the second year and the rest use the first.
        Select Case cboMonth.SelectedIndex
            Case 0
                ' For the first item, the previous month is December of the first year, e.g.
                ' "01/12/2015" with year text "2015-2016".
                If bytMonthOf = 0 Then
                    strStartFrom = strStartFrom & "/" & "12" & "/" & CType(cboFinancialYear.Text.Substring(0, 4), String)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                Else
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                End If
            Case 1, 2
                If bytMonthOf = 0 Then
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                Else
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & CType(cboFinancialYear.Text.Substring(5, 4), String)
                End If
            Case 3
                If bytMonthOf = 0 Then
                    ' Val turns the year text into a number, which concatenates to the same digits
                    ' as the plain substring used in the other branches.
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex, String) & "/" & Val(cboFinancialYear.Text.Substring(0, 4))
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                Else
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                Else
                    strStartFrom = strStartFrom & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                    strMonthTo = strMonthTo & "/" & CType(cboMonth.SelectedIndex + 1, String) & "/" & cboFinancialYear.Text.Substring(0, 4)
                End If
        End Select

        ' CDate parses these day/month/year strings with the current culture. A string it rejects
        ' leaves the box's earlier text in place, and an accepted one is rewritten as two-digit
        ' day and month.
        If IsDate(strDatefrom) Then mskDateFrom.Text = CDate(strDatefrom).ToString("dd/MM/yyyy")
        If IsDate(strMonthEndCount) Then mskDateTo.Text = CDate(strMonthEndCount).ToString("dd/MM/yyyy")
        If cboMonth.SelectedIndex = -1 Then Exit Sub
        ' Index 0 loads regular ECR details and 1 loads arrear details. Any other ECR type leaves
        ' the grid untouched.
        Select Case cboECRType.SelectedIndex
            Case 0 : LoadECRDetails()
            Case 1 : LoadArrearECRDetails()
        End Select
' Both the normal path and the error path end here, so the cursor set at the top is always
' restored.
ExitHandler:
        Me.Cursor = Cursors.Default
        Exit Sub
Errhand:
        ' The reader may still be unassigned or already closed when the error happens, so it is
        ' closed only if it is open.
        If drn IsNot Nothing AndAlso Not drn.IsClosed Then drn.Close()
        Errors.LogError(Err.Description, "frmPFEReturnNew - cboMonth_SelectedIndexChanged", True)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Fills PF figures from salary data using the routine for the current ECR type. Index 0 uses
    ''' the newer regular fill and 1 the arrear fill; any other index does nothing.
    ''' </summary>
    Private Sub btnFillFromSalaryDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillFromSalaryDetails.Click
        Select Case cboECRType.SelectedIndex
            Case 0 : LoadEmpPFDetailsNew() ' changes for MID contribution
            Case 1 : LoadEMPArrearPFDetails()
        End Select
    End Sub

End Class
