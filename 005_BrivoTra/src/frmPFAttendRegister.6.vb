' Fills the PF attendance register grid with rows saved for the selected month, branch, group,
' department, working place and financial year. The header cells and day columns are set up from
' the form's selections and date range. Then one query result is copied row by row into the grid.
' Each day cell is handed to SelectColor along with its position, and numeric fields fall back to
' 0 where text fields fall back to an empty string. Any runtime error is logged, and control jumps
' to a shared exit that restores the cursor.
Imports System.Data.SqlClient

Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form


#Region "Load PF Form"
    Private Sub LoadPFAttendReg()

        ' Any failure from here on is logged at L1 and resumed at L0, including an unparsable date
        ' in the masked boxes, a missing column or a failed query. Rows already written to the
        ' grid before the failure stay visible.
        On Error GoTo L1
        ' The status label is hidden before the load-guard check, so an early exit during form
        ' load leaves it hidden.
        lblStatus.Visible = False

        Dim dtData As DataTable
        Dim dtrData As DataRow
        Dim dadData As SqlDataAdapter
        Dim cmbData As SqlCommandBuilder
        Dim dtrFooter As DataRow
        Dim intindex As Integer = 0
        Dim intEmpCount As Integer = 1
        Dim intRows As Integer = 0
        Dim dblMinWages As Double = 0
        Dim dblWagesPayable As Double = 0
        Dim dblActWagesPayable As Double = 0

        Dim blnRecFnd As Boolean
        Dim intCTCCount As Integer = 0
        Dim dblCTC As Double = 0
        Dim intRowno As Integer = 1
        ' While the form is still loading, the grid is left untouched, and this returns without
        ' reaching the error or cursor handling.
        If blnFormLoad Then Exit Sub
        ' Clearing and removing every row, then presetting 100 rows, means each load starts from
        ' an empty sheet rather than mixing with earlier results.
        sprPFAttendRegister_Sheet1.ClearRange(0, 0, sprPFAttendRegister_Sheet1.RowCount, sprPFAttendRegister_Sheet1.ColumnCount, True)
        sprPFAttendRegister_Sheet1.RemoveRows(0, sprPFAttendRegister_Sheet1.RowCount)
        sprPFAttendRegister_Sheet1.RowCount = 100
        ' Column-header rows 1 and 2 carry the report heading. These cells hold the group name
        ' from the organisation index form, the employer name, the month and the first four
        ' characters of the financial year.
        sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 4).Text = frmOrganisationIndex.lblGroupName.Text
        sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 32).Text = strEmployerName
        sprPFAttendRegister_Sheet1.ColumnHeader.Cells(1, 57).Text = cboMonth.Text
        ' Only the first four characters of the financial year text are shown. The same truncation
        ' is used for the query filter.
        sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 57).Text = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)

        Dim myStartDate As Date
        Dim myEndDate As Date
        Dim DayDiff As Integer

        myStartDate = CDate(mskDateFrom.Text)
        myEndDate = CDate(mskDateTo.Text)
        ' DateDiff returns the count of whole days between the two dates, so the range spans
        ' DayDiff + 1 calendar days, counting both ends.
        DayDiff = DateAndTime.DateDiff(DateInterval.Day, myStartDate, myEndDate)
        Dim ReqDate As Date = Nothing
        ' Day columns start at column 8, so day offset i maps to column 8 + i. For example, a
        ' range from the 1st to the 30th of a month gives DayDiff 29, and columns 8 to 37 are
        ' labelled "01" to "30" and made visible.
        For i As Integer = 0 To DayDiff Step 1
            ReqDate = CDate(myStartDate.AddDays((i)).ToString)
            sprPFAttendRegister_Sheet1.Columns(8 + i).Label = Format(ReqDate, "dd")
            sprPFAttendRegister_Sheet1.Columns(8 + i).Visible = True
        Next
        ' Columns after the last date up to column 38 (offset 30) are hidden. In the 30-day
        ' example, only column 38 is hidden. For a 31-day range, this loop does not run.
        For i As Integer = DayDiff + 1 To 30 Step 1
            sprPFAttendRegister_Sheet1.Columns(8 + i).Visible = False
        Next

        dadData = New SqlDataAdapter
        dtData = New DataTable
        cmbData = New SqlCommandBuilder

        StrSql = ""

        ' The deductor number is inserted as literal text into the SQL. All other filters are sent
        ' as parameters and must match the stored values exactly as they appear in the combo
        ' boxes.
        StrSql = "Select * from [EmpPFAttendanceDetails] where " & _
                 "DeductorAssesseNo = " & intDeductorAssesseeNo.ToString & " AND " & _
                 "Month = @Month AND " & _
                 " [Branch] = @Branch AND " & _
                 "[Group] = @Group AND " & _
                 " [Department] = @Department AND " & _
                 "[WorkingAt] = @WorkingAt AND " & _
                  " [FinancialYear] = @FinancialYear"

        ' This adapter, built on the shared connection, replaces the one created above. Its select
        ' command receives the six named parameters below.
        dadData = New SqlDataAdapter(StrSql, cnTpForms)
        dadData.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
        dadData.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
        dadData.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
        dadData.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
        dadData.SelectCommand.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
        dadData.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

        dtData.Clear()
        ' Fill opens and closes the connection itself if it is not already open. It loads every
        ' matching row into the table in query order, and that order becomes the grid row order.
        dadData.Fill(dtData)

        ' Each data row index is used directly as the grid row index, so row n of the result
        ' always lands in grid row n.
        For intEmpCount = 0 To dtData.Rows.Count - 1

            ' This keeps the target row inside the sheet once results go past the preset 100 rows.
            ' For example, at index 100 the condition 100 >= 99 holds, and RowCount grows to 101.
            If intEmpCount >= sprPFAttendRegister_Sheet1.RowCount - 1 Then
                sprPFAttendRegister_Sheet1.RowCount = intEmpCount + 1
            End If
            ' The label becomes visible only when at least one row is returned. With an empty
            ' result, it stays hidden.
            lblStatus.Visible = True

            dtrData = dtData.Rows.Item(intEmpCount)

            ' Each IIf guards against DBNull. Identifiers and amounts default to 0 and descriptive
            ' text defaults to an empty string. Both branches of IIf are always evaluated, which
            ' is harmless here because reading a DBNull item does not throw.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 0).Text = IIf(IsDBNull(dtrData.Item("EmployeeID")), 0, dtrData.Item("EmployeeID"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 2).Text = IIf(IsDBNull(dtrData.Item("EmployeeName")), "", dtrData.Item("EmployeeName"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 3).Text = IIf(IsDBNull(dtrData.Item("EmpAgeSex")), "", dtrData.Item("EmpAgeSex"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 4).Text = IIf(IsDBNull(dtrData.Item("EmpFrmToWorkingHrs")), "", dtrData.Item("EmpFrmToWorkingHrs"))
            ' Columns 5, 43, 45, 49, 51, 52, 55 and 56 are explicitly blanked on every row. They
            ' have no source field in this query.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 5).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 6).Text = IIf(IsDBNull(dtrData.Item("EmpNatureOfDesig")), "", dtrData.Item("EmpNatureOfDesig"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 7).Text = IIf(IsDBNull(dtrData.Item("EmpIntervalforMeal")), "", dtrData.Item("EmpIntervalforMeal"))
            ' Day1 to Day31 go into columns 8 to 38. After each value is written, the cell's text,
            ' row and column are passed to SelectColor, so the text must be set first.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 8).Text = IIf(IsDBNull(dtrData.Item("Day1")), "", dtrData.Item("Day1")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 8).Text, intEmpCount, 8)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 9).Text = IIf(IsDBNull(dtrData.Item("Day2")), "", dtrData.Item("Day2")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 9).Text, intEmpCount, 9)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 10).Text = IIf(IsDBNull(dtrData.Item("Day3")), "", dtrData.Item("Day3")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 10).Text, intEmpCount, 10)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 11).Text = IIf(IsDBNull(dtrData.Item("Day4")), "", dtrData.Item("Day4")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 11).Text, intEmpCount, 11)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 12).Text = IIf(IsDBNull(dtrData.Item("Day5")), "", dtrData.Item("Day5")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 12).Text, intEmpCount, 12)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 13).Text = IIf(IsDBNull(dtrData.Item("Day6")), "", dtrData.Item("Day6")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 13).Text, intEmpCount, 13)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 14).Text = IIf(IsDBNull(dtrData.Item("Day7")), "", dtrData.Item("Day7")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 14).Text, intEmpCount, 14)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 15).Text = IIf(IsDBNull(dtrData.Item("Day8")), "", dtrData.Item("Day8")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 15).Text, intEmpCount, 15)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 16).Text = IIf(IsDBNull(dtrData.Item("Day9")), "", dtrData.Item("Day9")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 16).Text, intEmpCount, 16)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 17).Text = IIf(IsDBNull(dtrData.Item("Day10")), "", dtrData.Item("Day10")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 17).Text, intEmpCount, 17)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 18).Text = IIf(IsDBNull(dtrData.Item("Day11")), "", dtrData.Item("Day11")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 18).Text, intEmpCount, 18)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 19).Text = IIf(IsDBNull(dtrData.Item("Day12")), "", dtrData.Item("Day12")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 19).Text, intEmpCount, 19)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 20).Text = IIf(IsDBNull(dtrData.Item("Day13")), "", dtrData.Item("Day13")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 20).Text, intEmpCount, 20)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 21).Text = IIf(IsDBNull(dtrData.Item("Day14")), "", dtrData.Item("Day14")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 21).Text, intEmpCount, 21)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 22).Text = IIf(IsDBNull(dtrData.Item("Day15")), "", dtrData.Item("Day15")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 22).Text, intEmpCount, 22)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 23).Text = IIf(IsDBNull(dtrData.Item("Day16")), "", dtrData.Item("Day16")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 23).Text, intEmpCount, 23)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 24).Text = IIf(IsDBNull(dtrData.Item("Day17")), "", dtrData.Item("Day17")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 24).Text, intEmpCount, 24)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 25).Text = IIf(IsDBNull(dtrData.Item("Day18")), "", dtrData.Item("Day18")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 25).Text, intEmpCount, 25)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 26).Text = IIf(IsDBNull(dtrData.Item("Day19")), "", dtrData.Item("Day19")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 26).Text, intEmpCount, 26)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 27).Text = IIf(IsDBNull(dtrData.Item("Day20")), "", dtrData.Item("Day20")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 27).Text, intEmpCount, 27)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 28).Text = IIf(IsDBNull(dtrData.Item("Day21")), "", dtrData.Item("Day21")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 28).Text, intEmpCount, 28)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 29).Text = IIf(IsDBNull(dtrData.Item("Day22")), "", dtrData.Item("Day22")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 29).Text, intEmpCount, 29)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 30).Text = IIf(IsDBNull(dtrData.Item("Day23")), "", dtrData.Item("Day23")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 30).Text, intEmpCount, 30)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 31).Text = IIf(IsDBNull(dtrData.Item("Day24")), "", dtrData.Item("Day24")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 31).Text, intEmpCount, 31)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 32).Text = IIf(IsDBNull(dtrData.Item("Day25")), "", dtrData.Item("Day25")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 32).Text, intEmpCount, 32)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 33).Text = IIf(IsDBNull(dtrData.Item("Day26")), "", dtrData.Item("Day26")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 33).Text, intEmpCount, 33)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 34).Text = IIf(IsDBNull(dtrData.Item("Day27")), "", dtrData.Item("Day27")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 34).Text, intEmpCount, 34)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 35).Text = IIf(IsDBNull(dtrData.Item("Day28")), "", dtrData.Item("Day28")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 35).Text, intEmpCount, 35)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 36).Text = IIf(IsDBNull(dtrData.Item("Day29")), "", dtrData.Item("Day29")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 36).Text, intEmpCount, 36)
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 37).Text = IIf(IsDBNull(dtrData.Item("Day30")), "", dtrData.Item("Day30")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 37).Text, intEmpCount, 37)
            ' Day31 is always written even when column 38 is hidden for a shorter range, so saved
            ' data for that day is kept in the grid.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 38).Text = IIf(IsDBNull(dtrData.Item("Day31")), "", dtrData.Item("Day31")) : SelectColor(sprPFAttendRegister_Sheet1.Cells(intEmpCount, 38).Text, intEmpCount, 38)
            ' This begins the summary fields after the day columns: days worked, minimum and
            ' actual wage rates, and production total. Each defaults to 0 when null.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 39).Text = IIf(IsDBNull(dtrData.Item("EmpTotalDaysWorked")), 0, dtrData.Item("EmpTotalDaysWorked"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 40).Text = IIf(IsDBNull(dtrData.Item("EmpMinRateOfWages")), 0, dtrData.Item("EmpMinRateOfWages"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 41).Text = IIf(IsDBNull(dtrData.Item("EmpActualRateOfWages")), 0, dtrData.Item("EmpActualRateOfWages"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 42).Text = IIf(IsDBNull(dtrData.Item("EmptotProdIncaseofRate")), 0, dtrData.Item("EmptotProdIncaseofRate"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 43).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 44).Text = IIf(IsDBNull(dtrData.Item("EmpNormalEarning")), 0, dtrData.Item("EmpNormalEarning"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 45).Text = ""
            ' Gross wages, professional tax, advance, PF, total deductions and net wages fill
            ' columns 46 to 54. They are read as stored and are not recalculated here.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 46).Text = IIf(IsDBNull(dtrData.Item("EmpGrossWagesPay")), 0, dtrData.Item("EmpGrossWagesPay"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 47).Text = IIf(IsDBNull(dtrData.Item("EmpPT")), 0, dtrData.Item("EmpPT"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 48).Text = IIf(IsDBNull(dtrData.Item("EmpAdvance")), 0, dtrData.Item("EmpAdvance"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 49).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 50).Text = IIf(IsDBNull(dtrData.Item("EmpPF")), 0, dtrData.Item("EmpPF"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 51).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 52).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 53).Text = IIf(IsDBNull(dtrData.Item("EmptotDeduc")), 0, dtrData.Item("EmptotDeduc"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 54).Text = IIf(IsDBNull(dtrData.Item("EmpNetWages")), 0, dtrData.Item("EmpNetWages"))
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 55).Text = ""
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 56).Text = ""
            ' The pay date falls back to 0 rather than an empty string when null, so a missing
            ' date appears in the grid as "0".
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 57).Text = IIf(IsDBNull(dtrData.Item("EmpDateOfPayWages")), 0, dtrData.Item("EmpDateOfPayWages"))
            ' SrNo is kept in column 59, past the visible register columns, so each grid row
            ' carries the saved record's serial number. Column 58 is not written.
            sprPFAttendRegister_Sheet1.Cells(intEmpCount, 59).Text = IIf(IsDBNull(dtrData.Item("SrNo")), 0, dtrData.Item("SrNo"))
        Next
        ' This is reached only when every row loaded without error. An error skips it and leaves
        ' the label's previous text.
        lblStatus.Text = "Filled from saved data"

L0:
        ' Both the normal path and the error path pass through here, so the cursor is reset to the
        ' default whichever way the load ends.
        Me.Cursor = Cursors.Default
        Exit Sub

L1:
        ' The description is logged under a form/method tag. The third argument is passed as True,
        ' and its effect is decided inside LogError.
        Errors.LogError(Err.Description, "frmAttendanceRegister - LoadPFAttendReg", True)
        ' Resume L0 clears the error state and continues at the shared exit, so the error is not
        ' raised to the caller.
        Resume L0
    End Sub

#End Region

End Class
