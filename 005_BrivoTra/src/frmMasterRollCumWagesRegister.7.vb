' Loads the saved monthly register for the chosen financial year and month back into one of two
' FarPoint grids on the form. The attendance sheet takes per-employee details and Day1–Day31
' marks, shades each employee's weekly-off days black and inserts spacer rows. The salary sheet
' takes per-employee pay figures and keeps running column totals. It writes those totals into
' carry-forward rows and a final total row. Both paths build the same filtered join against
' EmployeeInfo and share the row cursor and inserted-row counter. They also share the saved-data
' flag and status label, which are set only once at least one row is loaded.
#Region "Import_Directives"
Imports System.Data.SqlClient
Imports FarPoint.CalcEngine
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
#End Region

Partial Public Class frmMasterRollCumWagesRegister
    Inherits Form

#Region "Load Mcrwr From Saved Data"

    ''' <summary>
    ''' Fills the attendance grid when the attendance box is ticked, otherwise the salary grid when
    ''' the salary box is ticked; with neither ticked it only resets blnCheckSavedData and hides
    ''' lblStatus. Rows are placed by a cursor k computed from the record index plus Cnt, the number
    ''' of extra rows inserted so far. Inserted rows therefore push later records down instead of
    ''' being overwritten.
    ''' </summary>
    Private Sub LoadMRCWRfromSavedData()

        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim Cnt As Integer
        Dim drl As DataRow
        Dim dsLoad As DataSet
        Dim daLoad As SqlDataAdapter

        ' Both a financial year and a month must be selected, because both feed the WHERE clause;
        ' with either missing the grids and the status flag are left exactly as they were.
        If cboFinancialYear.SelectedIndex = -1 Then
            Exit Sub
        End If

        If cboMonth.SelectedIndex = -1 Then
            Exit Sub
        End If
        daLoad = New SqlDataAdapter
        dsLoad = New DataSet

        ' Start as "no saved data"; the flag and label are switched back on only inside the record
        ' loops, so an empty result leaves them off.
        blnCheckSavedData = False
        lblStatus.Visible = False

        Dim i As Integer
        ' Running totals for the salary grid. Each one pairs with the cell index it reads, not
        ' with its name; for example PF sums column 24 and ESIC sums column 25.
        Dim totAHRW As Double = 0
        Dim totMRPW As Double = 0
        Dim totAdNSPW As Double = 0
        Dim totAdLSPW As Double = 0
        Dim totAdAdvW As Double = 0
        Dim totTotWSPW As Double = 0
        Dim totSWPW As Double = 0
        Dim totAWPW As Double = 0
        Dim totPE As Double = 0
        Dim totNE As Double = 0
        Dim totA As Double = 0
        Dim HIG As Double = 0
        Dim RA As Double = 0
        Dim tot As Double = 0
        Dim MA As Double = 0
        Dim EA As Double = 0
        Dim PA As Double = 0
        Dim TA As Double = 0
        Dim TP As Double = 0
        Dim SOA As Double = 0
        Dim GP As Double = 0
        Dim ADV As Double = 0
        Dim PF As Double = 0
        Dim ESIC As Double = 0
        Dim PT As Double = 0
        Dim OTH As Double = 0
        Dim tDed As Double = 0
        Dim NP As Double = 0
        Dim PB As Double = 0
        Dim A As Double = 0
        Dim SrNo As Integer = 0
        ' Weekly-off day name for the current employee, taken from the shift table; Nothing when
        ' the employee has no shift row.
        Dim W As String
        ' Row cursor: the grid row of the last written record or inserted row. It starts at 0, and
        ' the attendance path exits before the salary path, so each path begins with k = 0 and Cnt
        ' = 0.
        Dim k As Integer

        Dim MonthDate As Date

        ' The attendance path ends with Exit Sub, so when both boxes are ticked only the
        ' attendance grid is loaded.
        If chkAttendSheet.Checked = True Then
            ' Day29–Day31 columns start hidden and are reshown further down only when some loaded
            ' row has a value in them, so shorter months show fewer day columns.
            sprMasterCumWagReg_Sheet1.Columns(37).Visible = False
            sprMasterCumWagReg_Sheet1.Columns(38).Visible = False
            sprMasterCumWagReg_Sheet1.Columns(39).Visible = False
            ' Contents are cleared, all rows removed and the sheet set back to two rows: row 0
            ' plus room for the first record at row 1.
            sprMasterCumWagReg_Sheet1.ClearRange(0, 0, sprMasterCumWagReg_Sheet1.RowCount, sprMasterCumWagReg_Sheet1.ColumnCount, True)
            sprMasterCumWagReg_Sheet1.RemoveRows(0, sprMasterCumWagReg_Sheet1.RowCount)

            sprMasterCumWagReg_Sheet1.RowCount = 2

            ' Joins saved attendance rows to the employee master, restricted to the current
            ' deductor, so the Branch, Group, Department and WorkingAT filters can be applied.
            ' Rows without a master match come back with NULL B columns and drop out whenever a B
            ' filter is added.
            StrSql = ("select A.*,B.* from MRCWREmlpoyeeDetails as A " &
                      "Left Join ( select EmployeeId,Department,WorkingAT,[Group],Branch from EmployeeInfo where DeductorId = " & intDeductorId.ToString & ") as B " &
                      "on A.EmployeeID = B.EmployeeId " &
                      "where A.[Month] = @Month And A.FY = @FY And A.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & "")

            ' Index 0 of each filter combo adds no condition; any later selection narrows the
            ' result by that combo's text.
            If cboBranch.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Branch] = @Branch"
            End If
            If cboClass.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Group] = @Group"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Department] = @Department"
            End If
            If cboWorkingAT.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[WorkingAT] = @WorkingAT"

            End If
            ' Sorting by WorkingAT then EmployeeID groups employees by location, and that order
            ' fixes their order in the grid.
            StrSql = StrSql & vbNewLine & "order by B.[WorkingAT],A.[EmployeeID]"

            daLoad = New SqlDataAdapter(StrSql, cnTpForms)
            ' All six parameters are always supplied, so the parameter list does not depend on
            ' which filter clauses were appended; unreferenced ones are simply ignored by the
            ' query.
            daLoad.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
            ' Only the first four characters of the financial-year text are matched against the FY
            ' column.
            daLoad.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            daLoad.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
            dsLoad.Clear()
            ' The table name is only a label; the loop below reads Tables(0), which is this result
            ' because dsLoad was just cleared and filled once.
            daLoad.Fill(dsLoad, "AttendanceLoad")

            For r = 0 To dsLoad.Tables(0).Rows.Count - 1
                drl = dsLoad.Tables(0).Rows(r)

                ' The check uses k from the previous record. Trace: RowCount 2, first record k=0,
                ' so no growth and it writes row 1. Second record k=1 ≥ 1, so RowCount becomes 3
                ' and it writes row 2.
                If k >= sprMasterCumWagReg_Sheet1.RowCount - 1 Then
                    sprMasterCumWagReg_Sheet1.RowCount = sprMasterCumWagReg_Sheet1.RowCount + 1
                End If

                ' Row 0 sits above all data; it gets its preferred height and its cell at column 1
                ' spans the whole sheet width.
                If r = 0 Then
                    sprMasterCumWagReg_Sheet1.Rows(r).Height = sprMasterCumWagReg_Sheet1.Rows(r).GetPreferredHeight
                    sprMasterCumWagReg_Sheet1.Cells(r, 1).ColumnSpan = sprMasterCumWagReg_Sheet1.ColumnCount
                End If

                ' Data starts at row 1, shifted by every inserted row. Example: record 6 with
                ' Cnt=2 lands on row 9.
                k = r + Cnt + 1

                ' Columns 0–8 hold the employee's identity, job and working-hour details. A DBNull
                ' value becomes an empty cell.
                sprMasterCumWagReg_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(drl("EmployeeID")), "", drl("EmployeeID"))
                sprMasterCumWagReg_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(drl("FullNameOfEmp")), "", drl("FullNameOfEmp"))
                sprMasterCumWagReg_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(drl("Age")), "", drl("Age"))
                sprMasterCumWagReg_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(drl("NatOfWork&Desg")), "", drl("NatOfWork&Desg"))
                sprMasterCumWagReg_Sheet1.Cells(k, 4).Text = IIf(IsDBNull(drl("DateOfJoining")), "", drl("DateOfJoining"))
                sprMasterCumWagReg_Sheet1.Cells(k, 5).Text = IIf(IsDBNull(drl("workinghrsFrom")), "", drl("workinghrsFrom"))
                sprMasterCumWagReg_Sheet1.Cells(k, 6).Text = IIf(IsDBNull(drl("WorkinghrsTo")), "", drl("WorkinghrsTo"))
                sprMasterCumWagReg_Sheet1.Cells(k, 7).Text = IIf(IsDBNull(drl("Lunchtimefrom")), "", drl("Lunchtimefrom"))
                sprMasterCumWagReg_Sheet1.Cells(k, 8).Text = IIf(IsDBNull(drl("LunchtimeTo")), "", drl("LunchtimeTo"))
                ' Day N goes to column 8 + N, so Day1 is column 9 and Day31 is column 39; the
                ' weekly-off shading relies on this mapping.
                sprMasterCumWagReg_Sheet1.Cells(k, 9).Text = IIf(IsDBNull(drl("Day1")), "", drl("Day1"))
                sprMasterCumWagReg_Sheet1.Cells(k, 10).Text = IIf(IsDBNull(drl("Day2")), "", drl("Day2"))
                sprMasterCumWagReg_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(drl("Day3")), "", drl("Day3"))
                sprMasterCumWagReg_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(drl("Day4")), "", drl("Day4"))
                sprMasterCumWagReg_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(drl("Day5")), "", drl("Day5"))
                sprMasterCumWagReg_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(drl("Day6")), "", drl("Day6"))
                sprMasterCumWagReg_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(drl("Day7")), "", drl("Day7"))
                sprMasterCumWagReg_Sheet1.Cells(k, 16).Text = IIf(IsDBNull(drl("Day8")), "", drl("Day8"))
                sprMasterCumWagReg_Sheet1.Cells(k, 17).Text = IIf(IsDBNull(drl("Day9")), "", drl("Day9"))
                sprMasterCumWagReg_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(drl("Day10")), "", drl("Day10"))
                sprMasterCumWagReg_Sheet1.Cells(k, 19).Text = IIf(IsDBNull(drl("Day11")), "", drl("Day11"))
                sprMasterCumWagReg_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(drl("Day12")), "", drl("Day12"))
                sprMasterCumWagReg_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(drl("Day13")), "", drl("Day13"))
                sprMasterCumWagReg_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(drl("Day14")), "", drl("Day14"))
                sprMasterCumWagReg_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(drl("Day15")), "", drl("Day15"))
                sprMasterCumWagReg_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(drl("Day16")), "", drl("Day16"))
                sprMasterCumWagReg_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(drl("Day17")), "", drl("Day17"))
                sprMasterCumWagReg_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(drl("Day18")), "", drl("Day18"))
                sprMasterCumWagReg_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(drl("Day19")), "", drl("Day19"))
                sprMasterCumWagReg_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(drl("Day20")), "", drl("Day20"))
                sprMasterCumWagReg_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(drl("Day21")), "", drl("Day21"))
                sprMasterCumWagReg_Sheet1.Cells(k, 30).Text = IIf(IsDBNull(drl("Day22")), "", drl("Day22"))
                sprMasterCumWagReg_Sheet1.Cells(k, 31).Text = IIf(IsDBNull(drl("Day23")), "", drl("Day23"))
                sprMasterCumWagReg_Sheet1.Cells(k, 32).Text = IIf(IsDBNull(drl("Day24")), "", drl("Day24"))
                sprMasterCumWagReg_Sheet1.Cells(k, 33).Text = IIf(IsDBNull(drl("Day25")), "", drl("Day25"))
                sprMasterCumWagReg_Sheet1.Cells(k, 34).Text = IIf(IsDBNull(drl("Day26")), "", drl("Day26"))
                sprMasterCumWagReg_Sheet1.Cells(k, 35).Text = IIf(IsDBNull(drl("Day27")), "", drl("Day27"))
                sprMasterCumWagReg_Sheet1.Cells(k, 36).Text = IIf(IsDBNull(drl("Day28")), "", drl("Day28"))

                sprMasterCumWagReg_Sheet1.Cells(k, 37).Text = IIf(IsDBNull(drl("Day29")), "", drl("Day29"))
                ' Feb Term


                If Not sprMasterCumWagReg_Sheet1.Cells(k, 37).Text = "" Then
                    sprMasterCumWagReg_Sheet1.Columns(37).Visible = True
                End If


                sprMasterCumWagReg_Sheet1.Cells(k, 38).Text = IIf(IsDBNull(drl("Day30")), "", drl("Day30"))
                If Not sprMasterCumWagReg_Sheet1.Cells(k, 38).Text = "" Then
                    sprMasterCumWagReg_Sheet1.Columns(38).Visible = True
                End If

                sprMasterCumWagReg_Sheet1.Cells(k, 39).Text = IIf(IsDBNull(drl("Day31")), "", drl("Day31"))
                If Not sprMasterCumWagReg_Sheet1.Cells(k, 39).Text = "" Then
                    sprMasterCumWagReg_Sheet1.Columns(39).Visible = True
                End If

                ' Column 40 keeps the saved row's SrNo.
                sprMasterCumWagReg_Sheet1.Cells(k, 40).Text = drl("SrNo")

                '@@@@@@@@@ 'Code added for Alternate W/Off Day@@@@@@@@@'

                If dsShiftdet.Tables(0).Select("EmployeeId = '" & sprMasterCumWagReg_Sheet1.Cells(k, 0).Text & "'").Length > 0 Then
                    ' Only the first matching shift row is used. The filter compares EmployeeId
                    ' with the text just written to column 0, so an employee with a NULL id is
                    ' looked up as an empty string.
                    W = dsShiftdet.Tables(0).Select("EmployeeId = '" & sprMasterCumWagReg_Sheet1.Cells(k, 0).Text & "'")(0).Item("WeekDayOff1")
                Else
                    W = Nothing
                End If

                ' The masked date boxes define the period that day offsets are counted from;
                ' offset 0 is the from-date.
                Dim datefrom As Date = mskDateFrom.Text
                Dim dateto As Date = mskDateTo.Text

                ' df is the whole-day gap, so the loop covers both ends of the range inclusively.
                ' If the to-date is earlier than the from-date, df is negative and no day is
                ' shaded.
                Dim df As Integer = DateDiff(DateInterval.Day, datefrom, dateto)
                For d = 0 To df
                    MonthDate = CDate(mskDateFrom.Text).AddDays(d)
                    ' ConvertDayToInt's result is compared with DayOfWeek, whose numbering runs
                    ' Sunday = 0 to Saturday = 6.
                    If MonthDate.DayOfWeek = ConvertDayToInt(W) Then

                        ' Offset d maps to column 9 + d, the Day(d+1) column. Example: from-date a
                        ' Monday and a Sunday weekly off give d = 6, 13, 20 and 27, shading Day7,
                        ' Day14, Day21 and Day28. Any shaded column is also made visible.
                        sprMasterCumWagReg_Sheet1.Cells(k, 9 + d).BackColor = Color.Black
                        sprMasterCumWagReg_Sheet1.Columns(9 + d).Visible = True

                    End If

                Next

                '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@

                If chkAttendSheet.Checked = True Then
                    ' After any record whose row k has k+1 divisible by 7, two spacer rows follow.
                    ' Trace: record 5 at k=6 inserts rows 7–8 and Cnt becomes 2. Record 6 lands on
                    ' row 9, and the next break comes after row 13. So the first block holds six
                    ' records and later blocks hold five.
                    If (k + 1) Mod 7 = 0 Then
                        For j As Integer = 1 To 2
                            ' Grows the sheet by five rows at a time so that row k+1 exists before
                            ' the cursor moves onto it.
                            If k >= sprMasterCumWagReg_Sheet1.RowCount - 1 Then
                                sprMasterCumWagReg_Sheet1.RowCount = sprMasterCumWagReg_Sheet1.RowCount + 5
                            End If
                            k = k + 1
                            sprMasterCumWagReg_Sheet1.Rows(k).Height = sprMasterCumWagReg_Sheet1.Rows(k).GetPreferredHeight
                            ' Spacer rows get only formatting here: bold font, full-width span
                            ' from column 1 and left alignment. No text is written into them in
                            ' this path.
                            sprMasterCumWagReg_Sheet1.Cells(k, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            sprMasterCumWagReg_Sheet1.Cells(k, 1).ColumnSpan = sprMasterCumWagReg_Sheet1.ColumnCount
                            sprMasterCumWagReg_Sheet1.Cells(k, 1).HorizontalAlignment = CellHorizontalAlignment.Left

                            ' Each inserted row bumps Cnt, which shifts every later record down by
                            ' one through k = r + Cnt + 1.
                            Cnt = Cnt + 1
                        Next
                    End If
                End If

                ' Set on every loaded record, so the flag is true exactly when the query returned
                ' at least one row.
                blnCheckSavedData = True
                lblStatus.Visible = True
            Next

            ' Stops here so the salary path never runs in the same call.
            Exit Sub
        End If

        ' Salary path, reached only when the attendance box is unticked; it resets
        ' fpSalarySheet_Sheet1 the same way as the attendance grid.
        If chkSalarySheet.Checked = True Then
            fpSalarySheet_Sheet1.ClearRange(0, 0, fpSalarySheet_Sheet1.RowCount, fpSalarySheet_Sheet1.ColumnCount, True)
            fpSalarySheet_Sheet1.RemoveRows(0, fpSalarySheet_Sheet1.RowCount)

            fpSalarySheet_Sheet1.RowCount = 2

            ' Same join and filters as the attendance query, but read from the salary-details
            ' table.
            StrSql = ("select A.*,B.* from MRCWRSalaryDetails as A " &
                      "Left Join ( select EmployeeId,Department,WorkingAT,[Group],Branch from EmployeeInfo where DeductorId = " & intDeductorId.ToString & ") as B " &
                      "on A.EmployeeID = B.EmployeeId " &
                      "where A.[Month] = @Month And A.FY = @FY And A.DeductorAssesseNo = " & intDeductorAssesseeNo.ToString & " ")

            If cboBranch.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Branch] = @Branch"
            End If
            If cboClass.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Group] = @Group"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[Department] = @Department"
            End If
            If cboWorkingAT.SelectedIndex > 0 Then
                StrSql = StrSql & vbNewLine & " AND B.[WorkingAT] = @WorkingAT"
            End If
            StrSql = StrSql & vbNewLine & "order by B.[WorkingAT],A.[EmployeeID]"

            daLoad = New SqlDataAdapter(StrSql, cnTpForms)
            daLoad.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            daLoad.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
            daLoad.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
            dsLoad.Clear()
            daLoad.Fill(dsLoad, "SalaryLoad")

            ' Unlike the attendance loop, this grows the sheet by five rows before placing the
            ' record.
            For i = 0 To dsLoad.Tables(0).Rows.Count - 1

                If k >= fpSalarySheet_Sheet1.RowCount - 1 Then
                    fpSalarySheet_Sheet1.RowCount = fpSalarySheet_Sheet1.RowCount + 5
                End If

                drl = dsLoad.Tables(0).Rows(i)

                ' Row 0 gets its preferred height and a full-width span at column 1; records start
                ' at row 1.
                If i = 0 Then
                    fpSalarySheet_Sheet1.Rows(i).Height = fpSalarySheet_Sheet1.Rows(i).GetPreferredHeight
                    fpSalarySheet_Sheet1.Cells(i, 1).ColumnSpan = fpSalarySheet_Sheet1.ColumnCount
                End If

                ' Same placement rule as the attendance grid: row = record index + inserted rows +
                ' 1.
                k = i + Cnt + 1

                ' Column 0 holds the employee id; columns 1–27 hold the pay figures, and most of
                ' them also feed a running total.
                fpSalarySheet_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(drl("EmployeeID")), "", drl("EmployeeID"))


                fpSalarySheet_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(drl("TotDaysWorked")), "", drl("TotDaysWorked"))
                ' Val reads the leading number from the cell text, so an empty cell (from DBNull)
                ' adds 0. Text such as "12.5" adds 12.5.
                totAHRW = Val(fpSalarySheet_Sheet1.Cells(k, 1).Text) + totAHRW

                ' Column 2 is shown but not accumulated, and it is covered by the two-column label
                ' span in the total rows.
                fpSalarySheet_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(drl("MinRatesOfWagesPay")), "", drl("MinRatesOfWagesPay"))
                fpSalarySheet_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(drl("ActualRatesOfWagesPay")), "", drl("ActualRatesOfWagesPay"))
                totMRPW = Val(fpSalarySheet_Sheet1.Cells(k, 3).Text) + totMRPW

                fpSalarySheet_Sheet1.Cells(k, 4).Text = IIf(IsDBNull(drl("AllowancesPay")), "", drl("AllowancesPay"))
                totAdNSPW = Val(fpSalarySheet_Sheet1.Cells(k, 4).Text) + totAdNSPW

                fpSalarySheet_Sheet1.Cells(k, 5).Text = IIf(IsDBNull(drl("Total")), "", drl("Total"))
                totAdLSPW = totAdLSPW + Val(fpSalarySheet_Sheet1.Cells(k, 5).Text)

                fpSalarySheet_Sheet1.Cells(k, 6).Text = IIf(IsDBNull(drl("TotalProdInPieceRate")), "", drl("TotalProdInPieceRate"))
                totAdAdvW = totAdAdvW + Val(fpSalarySheet_Sheet1.Cells(k, 6).Text)

                fpSalarySheet_Sheet1.Cells(k, 7).Text = IIf(IsDBNull(drl("TotalOvertimeHrsWorked")), "", drl("TotalOvertimeHrsWorked"))
                totTotWSPW = totTotWSPW + Val(fpSalarySheet_Sheet1.Cells(k, 7).Text)

                fpSalarySheet_Sheet1.Cells(k, 8).Text = IIf(IsDBNull(drl("NormalEarnings")), "", drl("NormalEarnings"))
                totSWPW = totSWPW + Val(fpSalarySheet_Sheet1.Cells(k, 8).Text)

                fpSalarySheet_Sheet1.Cells(k, 9).Text = IIf(IsDBNull(drl("AllowancesEarnings")), "", drl("AllowancesEarnings"))
                totAWPW = totAWPW + Val(fpSalarySheet_Sheet1.Cells(k, 9).Text)

                fpSalarySheet_Sheet1.Cells(k, 10).Text = IIf(IsDBNull(drl("HRA")), "", drl("HRA"))
                totPE = totPE + Val(fpSalarySheet_Sheet1.Cells(k, 10).Text)

                fpSalarySheet_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(drl("CA")), "", drl("CA"))
                totNE = totNE + Val(fpSalarySheet_Sheet1.Cells(k, 11).Text)

                fpSalarySheet_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(drl("MedicalAllowances")), "", drl("MedicalAllowances"))
                totA = totA + Val(fpSalarySheet_Sheet1.Cells(k, 12).Text)

                fpSalarySheet_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(drl("EducationAllowance")), "", drl("EducationAllowance"))
                HIG = HIG + Val(fpSalarySheet_Sheet1.Cells(k, 13).Text)

                fpSalarySheet_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(drl("PersonalAllowance")), "", drl("PersonalAllowance"))
                RA = RA + Val(fpSalarySheet_Sheet1.Cells(k, 14).Text)

                fpSalarySheet_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(drl("TotalAllowance")), "", drl("TotalAllowance"))
                tot = tot + Val(fpSalarySheet_Sheet1.Cells(k, 15).Text)

                fpSalarySheet_Sheet1.Cells(k, 16).Text = IIf(IsDBNull(drl("TotPayIncAllowance")), "", drl("TotPayIncAllowance"))
                MA = MA + Val(fpSalarySheet_Sheet1.Cells(k, 16).Text)

                fpSalarySheet_Sheet1.Cells(k, 17).Text = IIf(IsDBNull(drl("OvertimeEarnings")), "", drl("OvertimeEarnings"))
                EA = EA + Val(fpSalarySheet_Sheet1.Cells(k, 17).Text)

                fpSalarySheet_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(drl("GrossWagesPayable")), "", drl("GrossWagesPayable"))
                PA = PA + Val(fpSalarySheet_Sheet1.Cells(k, 18).Text)

                fpSalarySheet_Sheet1.Cells(k, 19).Text = IIf(IsDBNull(drl("Advance")), "", drl("Advance"))
                TA = TA + Val(fpSalarySheet_Sheet1.Cells(k, 19).Text)

                fpSalarySheet_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(drl("PF")), "", drl("PF"))
                TP = TP + Val(fpSalarySheet_Sheet1.Cells(k, 20).Text)

                fpSalarySheet_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(drl("ESIC")), "", drl("ESIC"))
                SOA = SOA + Val(fpSalarySheet_Sheet1.Cells(k, 21).Text)

                fpSalarySheet_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(drl("PT")), "", drl("PT"))
                GP = GP + Val(fpSalarySheet_Sheet1.Cells(k, 22).Text)

                fpSalarySheet_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(drl("OtherDedOfPermNature")), "", drl("OtherDedOfPermNature"))
                ADV = ADV + Val(fpSalarySheet_Sheet1.Cells(k, 23).Text)

                fpSalarySheet_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(drl("TotDeduction")), "", drl("TotDeduction"))
                ' Accumulator names do not follow the columns: PF here sums column 24
                ' (TotDeduction), and the carry and total rows write it back to column 24.
                PF = PF + Val(fpSalarySheet_Sheet1.Cells(k, 24).Text)

                fpSalarySheet_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(drl("NetWagespaid")), "", drl("NetWagespaid"))
                ESIC = ESIC + Val(fpSalarySheet_Sheet1.Cells(k, 25).Text)

                fpSalarySheet_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(drl("PreviousBal")), "", drl("PreviousBal"))
                PT = PT + Val(fpSalarySheet_Sheet1.Cells(k, 26).Text)

                fpSalarySheet_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(drl("AccFurtherEnjoyed")), "", drl("AccFurtherEnjoyed"))
                OTH = OTH + Val(fpSalarySheet_Sheet1.Cells(k, 27).Text)

                ' Column 28 takes the wage-payment date as text. Column 29 is not written, and
                ' column 30 takes SrNo.
                fpSalarySheet_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(drl("DateOfPayofWag")), "", drl("DateOfPayofWag"))

                fpSalarySheet_Sheet1.Cells(k, 30).Text = IIf(IsDBNull(drl("SrNo")), "", drl("SrNo"))
                If chkSalarySheet.Checked = True Then

                    ' Same rhythm as the attendance grid: a record whose row k has k+1 divisible
                    ' by 7 is followed by two extra rows. Here those rows carry totals.
                    If (k + 1) Mod 7 = 0 Then

                        For j As Integer = 1 To 2
                            If k >= fpSalarySheet_Sheet1.RowCount - 1 Then
                                fpSalarySheet_Sheet1.RowCount = fpSalarySheet_Sheet1.RowCount + 5
                            End If
                            k = k + 1
                            ' Each carry row gets a black one-pixel line on its top and bottom
                            ' edges to set it apart from the records.
                            fpSalarySheet_Sheet1.Rows(k).Border = New LineBorder(Color.Black, 1, False, True, False, True)
                            fpSalarySheet_Sheet1.Rows(k).Height = fpSalarySheet_Sheet1.Rows(k).GetPreferredHeight
                            ' The first inserted row is labelled "Total C/F" and the second "Total
                            ' B/F"; both show the same figures.
                            If j = 1 Then
                                fpSalarySheet_Sheet1.Cells(k, 1).Text = "Total C/F"
                            ElseIf j = 2 Then
                                fpSalarySheet_Sheet1.Cells(k, 1).Text = "Total B/F"
                            End If

                            fpSalarySheet_Sheet1.Cells(k, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            ' The label spans columns 1–2, so totals begin at column 3. Days
                            ' worked, in column 1, therefore never appears in a carry row.
                            fpSalarySheet_Sheet1.Cells(k, 1).ColumnSpan = 2
                            fpSalarySheet_Sheet1.Cells(k, 1).HorizontalAlignment = CellHorizontalAlignment.Left

                            ' These are cumulative totals from the first record, not per-block
                            ' sums. Example: with 6 records of 100 in column 3 before the first
                            ' break, both rows show 600. The next break shows 600 plus the
                            ' following five records.
                            fpSalarySheet_Sheet1.Cells(k, 3).Text = totMRPW
                            fpSalarySheet_Sheet1.Cells(k, 3).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 3).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 4).Text = totAdNSPW
                            fpSalarySheet_Sheet1.Cells(k, 4).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 4).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 5).Text = totAdLSPW
                            fpSalarySheet_Sheet1.Cells(k, 5).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 5).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 6).Text = totAdAdvW
                            fpSalarySheet_Sheet1.Cells(k, 6).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 6).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 7).Text = totTotWSPW
                            fpSalarySheet_Sheet1.Cells(k, 7).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 7).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 8).Text = totSWPW
                            fpSalarySheet_Sheet1.Cells(k, 8).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 8).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 9).Text = totAWPW
                            fpSalarySheet_Sheet1.Cells(k, 9).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 9).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 10).Text = totPE
                            fpSalarySheet_Sheet1.Cells(k, 10).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 10).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 11).Text = totNE
                            fpSalarySheet_Sheet1.Cells(k, 11).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 11).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 12).Text = totA
                            fpSalarySheet_Sheet1.Cells(k, 12).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 12).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 13).Text = HIG
                            fpSalarySheet_Sheet1.Cells(k, 13).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 13).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 14).Text = RA
                            fpSalarySheet_Sheet1.Cells(k, 14).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 14).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 15).Text = tot
                            fpSalarySheet_Sheet1.Cells(k, 15).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 15).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 16).Text = MA
                            fpSalarySheet_Sheet1.Cells(k, 16).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 16).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 17).Text = EA
                            fpSalarySheet_Sheet1.Cells(k, 17).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 17).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 18).Text = PA
                            fpSalarySheet_Sheet1.Cells(k, 18).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 18).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 19).Text = TA
                            fpSalarySheet_Sheet1.Cells(k, 19).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 19).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 20).Text = TP
                            fpSalarySheet_Sheet1.Cells(k, 20).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 20).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 21).Text = SOA
                            fpSalarySheet_Sheet1.Cells(k, 21).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 21).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 22).Text = GP
                            fpSalarySheet_Sheet1.Cells(k, 22).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 22).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 23).Text = ADV
                            fpSalarySheet_Sheet1.Cells(k, 23).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 23).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 24).Text = PF
                            fpSalarySheet_Sheet1.Cells(k, 24).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 24).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 25).Text = ESIC
                            fpSalarySheet_Sheet1.Cells(k, 25).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 25).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 26).Text = PT
                            fpSalarySheet_Sheet1.Cells(k, 26).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 26).HorizontalAlignment = CellHorizontalAlignment.Right

                            fpSalarySheet_Sheet1.Cells(k, 27).Text = OTH
                            fpSalarySheet_Sheet1.Cells(k, 27).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            fpSalarySheet_Sheet1.Cells(k, 27).HorizontalAlignment = CellHorizontalAlignment.Right

                            ' Each carry row counts toward Cnt so the next record skips past both
                            ' rows.
                            Cnt = Cnt + 1


                        Next


                    End If
                End If

                ' True once any salary record has been placed.
                blnCheckSavedData = True
                lblStatus.Visible = True

            Next

            ' After the last record, one more row is added for grand totals. With an empty result
            ' k is still 0, so the Total row goes to row 1 and shows zeros.
            If k >= fpSalarySheet_Sheet1.RowCount - 1 Then
                fpSalarySheet_Sheet1.RowCount = fpSalarySheet_Sheet1.RowCount + 5
            End If
            ' If the last record triggered carry rows, k already points at the B/F row, so the
            ' Total row comes after it.
            k = k + 1

            fpSalarySheet_Sheet1.Rows(k).Border = New LineBorder(Color.Black, 1, False, True, False, True)
            fpSalarySheet_Sheet1.Rows(k).Height = fpSalarySheet_Sheet1.Rows(k).GetPreferredHeight

            ' Same layout as the carry rows: a border, a bold label spanning columns 1–2, and
            ' right-aligned totals from column 3 to 27.
            fpSalarySheet_Sheet1.Cells(k, 1).Text = "Total"
            fpSalarySheet_Sheet1.Cells(k, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 1).ColumnSpan = 2
            fpSalarySheet_Sheet1.Cells(k, 1).HorizontalAlignment = CellHorizontalAlignment.Left

            ' These are the same accumulators written into the carry rows, now holding every
            ' loaded record; the Double values are converted to text on assignment.
            fpSalarySheet_Sheet1.Cells(k, 3).Text = totMRPW
            fpSalarySheet_Sheet1.Cells(k, 3).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 3).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 4).Text = totAdNSPW
            fpSalarySheet_Sheet1.Cells(k, 4).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 4).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 5).Text = totAdLSPW
            fpSalarySheet_Sheet1.Cells(k, 5).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 5).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 6).Text = totAdAdvW
            fpSalarySheet_Sheet1.Cells(k, 6).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 6).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 7).Text = totTotWSPW
            fpSalarySheet_Sheet1.Cells(k, 7).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 7).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 8).Text = totSWPW
            fpSalarySheet_Sheet1.Cells(k, 8).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 8).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 9).Text = totAWPW
            fpSalarySheet_Sheet1.Cells(k, 9).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 9).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 10).Text = totPE
            fpSalarySheet_Sheet1.Cells(k, 10).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 10).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 11).Text = totNE
            fpSalarySheet_Sheet1.Cells(k, 11).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 11).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 12).Text = totA
            fpSalarySheet_Sheet1.Cells(k, 12).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 12).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 13).Text = HIG
            fpSalarySheet_Sheet1.Cells(k, 13).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 13).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 14).Text = RA
            fpSalarySheet_Sheet1.Cells(k, 14).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 14).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 15).Text = tot
            fpSalarySheet_Sheet1.Cells(k, 15).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 15).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 16).Text = MA
            fpSalarySheet_Sheet1.Cells(k, 16).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 16).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 17).Text = EA
            fpSalarySheet_Sheet1.Cells(k, 17).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 17).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 18).Text = PA
            fpSalarySheet_Sheet1.Cells(k, 18).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 18).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 19).Text = TA
            fpSalarySheet_Sheet1.Cells(k, 19).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 19).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 20).Text = TP
            fpSalarySheet_Sheet1.Cells(k, 20).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 20).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 21).Text = SOA
            fpSalarySheet_Sheet1.Cells(k, 21).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 21).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 22).Text = GP
            fpSalarySheet_Sheet1.Cells(k, 22).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 22).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 23).Text = ADV
            fpSalarySheet_Sheet1.Cells(k, 23).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 23).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 24).Text = PF
            fpSalarySheet_Sheet1.Cells(k, 24).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 24).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 25).Text = ESIC
            fpSalarySheet_Sheet1.Cells(k, 25).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 25).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 26).Text = PT
            fpSalarySheet_Sheet1.Cells(k, 26).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 26).HorizontalAlignment = CellHorizontalAlignment.Right

            fpSalarySheet_Sheet1.Cells(k, 27).Text = OTH
            fpSalarySheet_Sheet1.Cells(k, 27).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            fpSalarySheet_Sheet1.Cells(k, 27).HorizontalAlignment = CellHorizontalAlignment.Right

        End If

    End Sub
#End Region

End Class
