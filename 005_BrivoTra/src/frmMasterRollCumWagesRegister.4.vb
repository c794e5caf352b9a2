' Fills the date range of the muster roll cum wages register when a month is picked, and prints
' whichever of the form's two grids has focus. Picking a month turns the month name and the
' financial-year text into a from/to date pair. The shared settings intMonthRange, strMonthEnd,
' strMonthStart and MonthStartStatuas shape that pair, which is written into mskDateFrom and
' mskDateTo. The handler then asks LoadMRCWRfromSavedData for stored register data and falls back
' to LoadMasterRollDetails when blnCheckSavedData stays False. Printing builds a statutory header
' for the active grid and passes it with the grid to PrintSpreadSheet.
Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    'Declaration Of Variables

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Builds the period for the chosen month as day/month/year strings in strDateFrom and
        ' StrLastDate. The year comes from cboFinancialYear: its last four characters when the
        ' month falls in the later part of the financial year, otherwise its first four.
        Dim strDateFrom As String
        ' Any runtime error jumps to L1, which logs it and resumes at L0, so the wait cursor is
        ' reset after an error.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim CmdDedInfo As New SqlClient.SqlCommand
        Dim rsDedInfo As SqlClient.SqlDataReader
        '----
        Dim StrMonthStartFrom As String
        Dim StrMonthEndConde As String
        Dim bytMonthOf As Byte
        Dim StrLastDate As String
        '----
        If cboMonth.Text = Nothing Or cboMonth.SelectedIndex = -1 Then GoTo L0
        Dim intMonth As Integer
        Dim mntMonth As Integer
        ' intMonth is used as the calendar month number, since DaysInMonth below needs a value
        ' from 1 to 12. Each branch pads it to two digits when it has one digit.
        intMonth = FindMonth(UCase(cboMonth.Text))
        ' intMonthRange sets where the year switches: with 2, indices above 8 take the later year,
        ' and otherwise only indices above 9 do. The print header below uses the same split.
        If intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then
                ' "Month End" makes the period the whole calendar month, with its last day taken
                ' from DaysInMonth. For example, month 2 with a later year of 2024 gives
                ' 01/02/2024 to 29/02/2024.
                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    mntMonth = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), intMonth)
                    StrLastDate = mntMonth.ToString + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    ' With MonthStartStatuas = 1 the period starts on day strMonthStart of the
                    ' chosen month and ends on day strMonthEnd of the next month. Otherwise it
                    ' starts in the previous month and ends in the chosen one.
                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        StrLastDate = strMonthEnd + "/" + IIf(Len((intMonth + 1).ToString) = 1, "0" + (intMonth + 1).ToString, (intMonth + 1).ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        ' The month before January is December of the earlier year, so this start
                        ' takes its year from the first four characters even though January
                        ' belongs to the later part.
                        If intMonth = 1 Then
                            strDateFrom = strMonthStart + "/12/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart + "/" + IIf(Len((intMonth - 1).ToString) = 1, "0" + (intMonth - 1).ToString, (intMonth - 1).ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        StrLastDate = strMonthEnd + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    mntMonth = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), intMonth)
                    StrLastDate = mntMonth.ToString + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' The month after December rolls into January of the later year. For
                        ' example, strMonthStart 26, strMonthEnd 25 and years 2023 and 2024 give
                        ' 26/12/2023 to 25/01/2024.
                        If intMonth = 12 Then
                            StrLastDate = strMonthEnd + "/01/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            StrLastDate = strMonthEnd + "/" + IIf(Len((intMonth + 1).ToString) = 1, "0" + (intMonth + 1).ToString, (intMonth + 1).ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 4 Then
                            strDateFrom = strMonthStart + "/03/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart + "/" + IIf(Len((intMonth - 1).ToString) = 1, "0" + (intMonth - 1).ToString, (intMonth - 1).ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        StrLastDate = strMonthEnd + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        Else
            ' These are the same three period rules as the intMonthRange = 2 branch, with the
            ' switch to the later year moved one index later.
            If cboMonth.SelectedIndex > 9 Then
                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    mntMonth = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), intMonth)
                    StrLastDate = mntMonth.ToString + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        If intMonth = 2 Then
                            StrLastDate = strMonthEnd + "/03/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            StrLastDate = strMonthEnd + "/" + IIf(Len((intMonth + 1).ToString) = 1, "0" + (intMonth + 1).ToString, (intMonth + 1).ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 1 Then
                            strDateFrom = strMonthStart + "/12/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart + "/" + IIf(Len((intMonth - 1).ToString) = 1, "0" + (intMonth - 1).ToString, (intMonth - 1).ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        StrLastDate = strMonthEnd + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else
                If strMonthEnd = "Month End" Then
                    strDateFrom = "01/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    mntMonth = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), intMonth)
                    StrLastDate = mntMonth.ToString + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strDateFrom = strMonthStart + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        If intMonth = 12 Then
                            StrLastDate = strMonthEnd + "/01/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            StrLastDate = strMonthEnd + "/" + IIf(Len((intMonth + 1).ToString) = 1, "0" + (intMonth + 1).ToString, (intMonth + 1).ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If intMonth = 3 Then
                            strDateFrom = strMonthStart + "/02/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strDateFrom = strMonthStart + "/" + IIf(Len((intMonth - 1).ToString) = 1, "0" + (intMonth - 1).ToString, (intMonth - 1).ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        StrLastDate = strMonthEnd + "/" + IIf(Len(intMonth.ToString) = 1, "0" + intMonth.ToString, intMonth.ToString) + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        End If

        StrSql = ""
        ' Takes the deductor's settings from the most recent financial year not after the first
        ' four characters of strFY. A year without its own row therefore inherits the latest
        ' earlier row.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = @DedNo And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=@DedNo And FinancialYear <= @FY)"
        CmdDedInfo = New SqlClient.SqlCommand(StrSql, cnTpForms)
        CmdDedInfo.Parameters.AddWithValue("@DedNo", intDeductorAssesseeNo)
        CmdDedInfo.Parameters.AddWithValue("@FY", strFY.Substring(0, 4))
        rsDedInfo = CmdDedInfo.ExecuteReader
        ' Null columns fall back to day 01, the month's day count and MonthOf 1. With no row at
        ' all the end becomes "Month End", which the next step turns into a day count.
        If rsDedInfo.Read Then
            StrMonthStartFrom = IIf(IsDBNull(rsDedInfo("MonthStartFrom")), "01", rsDedInfo("MonthStartFrom"))
            If cboMonth.SelectedIndex = 1 Then
                ' Index 1 counts days in the year read from characters 5 to 8 of strFY, while
                ' every other index uses the first four characters.
                StrMonthEndConde = IIf(IsDBNull(rsDedInfo("MonthEndAT")), CStr(DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)), rsDedInfo("MonthEndAT"))
            Else
                StrMonthEndConde = IIf(IsDBNull(rsDedInfo("MonthEndAT")), CStr(DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)), rsDedInfo("MonthEndAT"))
            End If
            bytMonthOf = IIf(IsDBNull(rsDedInfo("MonthOf")), 1, rsDedInfo("MonthOf"))
        Else
            StrMonthStartFrom = "01"
            StrMonthEndConde = "Month End"
            bytMonthOf = 1
        End If
        If StrMonthEndConde = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                StrMonthEndConde = DateTime.DaysInMonth(Val(strFY.Substring(5, 4)), cboMonth.SelectedIndex + 1)
            Else
                StrMonthEndConde = DateTime.DaysInMonth(Val(strFY.Substring(0, 4)), cboMonth.SelectedIndex + 1)
            End If
        End If
        rsDedInfo.Close()
        Select Case cboMonth.SelectedIndex
            Case 0
                If bytMonthOf = 0 Then
                    StrMonthStartFrom = StrMonthStartFrom & "/12/" & strFY.Substring(0, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 1, 2
                If bytMonthOf = 0 Then
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(5, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 3
                If bytMonthOf = 0 Then
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & Val(strFY.Substring(0, 4))
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(0, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    StrMonthStartFrom = StrMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    StrMonthEndConde = StrMonthEndConde & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
        End Select
        ' A string that is not a valid date, such as day 31 in a 30-day month, leaves that box's
        ' text unchanged. A valid one is rewritten as dd/MM/yyyy.
        If IsDate(strDateFrom) Then
            mskDateFrom.Text = CDate(strDateFrom).ToString("dd/MM/yyyy")
        End If
        If IsDate(StrLastDate) Then
            mskDateTo.Text = CDate(StrLastDate).ToString("dd/MM/yyyy")
        End If
        If cboMonth.SelectedIndex = -1 Then Exit Sub
        ' Saved register data takes priority. When blnCheckSavedData is still False after that
        ' call, the grid is filled by LoadMasterRollDetails instead.
        LoadMRCWRfromSavedData()
        If blnCheckSavedData = False Then
            LoadMasterRollDetails()
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ' The error is logged under the name given here, and then control resumes at L0 to restore
        ' the cursor.
        LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Prints the grid that has focus with a matching header, and with any other control active
    ''' nothing is printed. On Error Resume Next means a failing statement is skipped and the next
    ''' one runs.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        On Error Resume Next
        Dim Header As String
        Select Case Me.ActiveControl.Name
            Case "sprMasterCumWagReg"
                ' The year in the header follows the same split as the month handler: the later
                ' year from index 9 when intMonthRange is 2, and from index 10 otherwise.
                Header = "/c/fz""12""/fb1 Muster Roll Cum Wages Register" &
                "/n/c/fz""10""/fb1 Form II" &
                "/n/c/fz""10""/fb1 [See Rule 27(I)]" &
                "/n " &
                "/n/l/fz""9""/fb1       Name of the Establishment: " & " " & strOrgName &
                "/n/l/fz""9""/fb1       For the Month & Year:  " & "  " & cboMonth.Text & " " & IIf(cboMonth.SelectedIndex > IIf(intMonthRange = 2, 8, 9), Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & " " & "/n"
                PrintSpreadSheet(sprMasterCumWagReg, Header, "")
            Case "fpSalarySheet"
                ' This header takes the employer name from frmOrganisationIndex.txtFatherName and
                ' the address from strAddr1 to strAddr4, and adds fixed shift-timing text.
                Header = "/c/fz""12""/fb1 Muster Roll Cum Wages Register" &
                "/n/c/fz""10""/fb1 Form II" &
                "/n/c/fz""10""/fb1 [See Rule 27(I)]" &
                "/n " &
                "/n/l/fz""9""/fb1       Name of Employer: " & " " & frmOrganisationIndex.txtFatherName.Text & "/r/fz""9""/fb1 Ist Shift :- 8.00 am to 4.30 pm (with interval of 12.00 noon to 12.30 pm)          " &
                "/n/l/fz""9""/fb1       Address:  " & strAddr1 & " " & strAddr2 & " " & strAddr3 & " " & strAddr4 & "/r/fz""9""/fb1 IInd Shift :- 4.30 pm to 1.00 am ( with interval of 8.30 pm to 9.00pm )             " &
                "/n"
                PrintSpreadSheet(fpSalarySheet, Header, "")

        End Select
    End Sub

End Class
