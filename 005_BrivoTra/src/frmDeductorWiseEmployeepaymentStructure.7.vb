' Builds the column layout of the attendance-register spread for the selected financial year from
' the organisation's or each employee's leave structure. LoadLeveSchema first reads the leave
' structure into dsLeaveSchema and then trims the sheet to its nine fixed columns. It then lays
' out, left to right, a "Paid Leaves Balance" block and a "Paid Leaves utilised for the month"
' block with one column per leave code, followed by fixed columns for deductions, overtime,
' special amounts, holidays, lay off, extra days and arrears, and an optional leave-encashment
' block. The column indexes it records in form-level fields (intPaidLeaveColumn,
' intOvertimeHrsColumn, intAttArearsColumn and others), and the field-list string
' strSelectAttendanceQry, change with the number of leave codes. They are only valid after this
' method has run for the current year.
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Errors anywhere jump to ErrHandler, which logs them and resumes at ExitProc, so a failed
    ''' load leaves the sheet partly laid out rather than raising to the caller.
    ''' </summary>
    Private Sub LoadLeveSchema(strFinancialYear As String)
        Dim strPaidLeavesFy As String = Nothing
        On Error GoTo ErrHandler
        Dim strPaidLeaves As String
        Dim intperLoopColumns As Integer
        Dim intStartColAttendanceRegister As Integer
        Dim intLoopcolumns As Integer
        Dim alAddedLeaves As New ArrayList
        Dim dtPaidLeave As New DataTable
        ' Only ctAttRegnumValue2 gets "As New" from this declaration form in VB, yet both are used
        ' below as if created; ctAttRegnumValue1 shows one decimal place and ctAttRegnumValue2
        ' shows two.
        Dim ctAttRegnumValue1, ctAttRegnumValue2 As New FarPoint.Win.Spread.CellType.NumberCellType

        Call CheckDatabaseConnection()
        ctAttRegnumValue1.DecimalPlaces = 1
        ctAttRegnumValue2.DecimalPlaces = 2

        ctAttRegnumValue1.MaximumValue = 9999999999
        ctAttRegnumValue2.MaximumValue = 9999999999

        ' Resets the shared results of any earlier call, so that switching financial year rebuilds
        ' the field list, the leave data and the carry-forward flag from scratch.
        strSelectAttendanceQry = ""
        adLeaveSchema = Nothing
        dsLeaveSchema.Clear()
        blnCarryForwardLeavePresent = False

        ' Organisation-wide mode: the inner query picks the greatest FY that is not above the
        ' first four characters of the combo text and that has a non-empty PaidLeave. Only that
        ' year's rows are loaded, sorted by leave code, which the consecutive-duplicate check in
        ' the loops below depends on.
        If blnUseEmployeeWiseLeaveStructure = False Then
            StrSql = "Select * From" & " [Organisation Leave Structure]" & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                        " FY=(Select Max(FY) From [Organisation Leave Structure] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                        " FY<=@FY And PaidLeave Is Not Null And PaidLeave <> '' And FY Is Not Null And FY <> '')" & _
                        " Order By PaidLeave"
            Call CheckDatabaseConnection()
            adLeaveSchema = New SqlDataAdapter(StrSql, cnTpForms)
            adLeaveSchema.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adLeaveSchema.Fill(dsLeaveSchema, "LeaveStructure")
        Else
            ' Employee-wise mode: the right join keeps every leave in OrgEmpleaveMaster for this
            ' deductor even when no employee-wise row matches, because the filters on A sit in the
            ' ON clause. PaidLeave is therefore taken from the master (B).
            If blnUseCalendarYearForLeaveManagement Then
                StrSql = "Select A.*,B.PaidLeave From" & " [EmployeeWiseLeaveStructure] A" & " Right Join (Select PaidLeaveID As OrgLeaveID ,PaidLeave From OrgEmpleaveMaster" & _
           " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )B " & _
           " On A.PaidLeaveID=B.OrgLeaveID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order By B.PaidLeave "
            Else
                ' The same join, but employee-wise rows only match when their StructureEffectiveFY
                ' is not after the full combo text; the calendar-year variant above applies no
                ' year filter at all.
                StrSql = "Select A.*,B.PaidLeave From" & " [EmployeeWiseLeaveStructure] A" & " Right Join (Select PaidLeaveID As OrgLeaveID ,PaidLeave From OrgEmpleaveMaster" & _
                    " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )B " & _
                    " On A.PaidLeaveID=B.OrgLeaveID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.StructureEffectiveFY<=@FY Order By B.PaidLeave "
            End If
            Call CheckDatabaseConnection()
            adLeaveSchema = New SqlDataAdapter(StrSql, cnTpForms)
            ' @FY exists only in the financial-year variant of the query, so the parameter is
            ' added only then.
            If blnUseCalendarYearForLeaveManagement = False Then
                adLeaveSchema.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
            End If
            adLeaveSchema.Fill(dsLeaveSchema, "LeaveStructure")
            ' ToTable(True, "PaidLeave") yields the distinct leave codes in the view's order. For
            ' example, rows CL, CL, EL give two rows, CL and EL, and these drive both leave blocks
            ' in employee-wise mode.
            dtPaidLeave = dsLeaveSchema.Tables(0).DefaultView.ToTable(True, "PaidLeave")
        End If
        ' With no leave structure at all, a single default "CL" leave with zero limits and no
        ' carry-forward or encashment is added. The layout then still gets one leave column in
        ' each block instead of empty spans.
        If dsLeaveSchema.Tables(0).Rows.Count = 0 And blnUseEmployeeWiseLeaveStructure = False Then
            Dim drRow As DataRow = dsLeaveSchema.Tables(0).NewRow
            drRow.Item("DeductorAssesseeNo") = intDeductorAssesseeNo
            drRow.Item("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            drRow.Item("PaidLeave") = "CL"
            drRow.Item("CarryForward") = 0
            drRow.Item("CategoryName") = ""
            drRow.Item("MonthlyLeaves") = 0
            drRow.Item("AnnualLeaves") = 0
            drRow.Item("ContinuationLeaves") = 0
            drRow.Item("EncashFlag") = 0
            dsLeaveSchema.Tables(0).Rows.Add(drRow)
        ElseIf dtPaidLeave.Rows.Count = 0 And blnUseEmployeeWiseLeaveStructure = True Then
            Dim drRow As DataRow = dtPaidLeave.NewRow
            drRow.Item("PaidLeave") = "CL"
            dtPaidLeave.Rows.Add(drRow)
        End If
        ' The header has two rows: the fixed columns span both rows, while the leave blocks use
        ' row 0 for the group title and row 1 for each leave code.
        sprAttaindenceReg_Sheet1.ColumnHeader.RowCount = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, 1).Text = " "
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, 2).Text = " "
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 8).Text = "No. of Weekly Off"
        sprAttaindenceReg_Sheet1.Columns(6).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.Columns(7).CellType = ctAttRegnumValue2
        ' Columns(6, 7) addresses the range 6 to 7; column 6 is then hidden again unless shifts
        ' apply.
        sprAttaindenceReg_Sheet1.Columns(6, 7).Visible = True
        If blnShiftApplicable = True Then
            sprAttaindenceReg_Sheet1.Columns(6).Visible = True
        Else
            sprAttaindenceReg_Sheet1.Columns(6).Visible = False
        End If

        sprAttaindenceReg_Sheet1.Columns(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(4).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, System.Byte.Parse("0"))
        sprAttaindenceReg_Sheet1.Columns(4).BackColor = Color.FromArgb(227, 244, 255)
        sprAttaindenceReg_Sheet1.Columns(4).ForeColor = Color.Blue
        sprAttaindenceReg_Sheet1.Columns(7).BackColor = Color.FromArgb(227, 244, 255)
        sprAttaindenceReg_Sheet1.Columns(7).ForeColor = Color.Blue
        ' Cutting the sheet back to nine columns discards every column built by a previous call,
        ' so everything from index 9 onward is rebuilt and renumbered below.
        sprAttaindenceReg_Sheet1.Columns.Count = 9
        If blnUseEmployeeWiseLeaveStructure = True Then
            strPaidLeaves = ""
            ' Leave columns start at index 9, directly after the fixed columns.
            intStartColAttendanceRegister = 9
            intperLoopColumns = intStartColAttendanceRegister
            For intLoopcolumns = 0 To dtPaidLeave.Rows.Count - 1
                ' Grows the sheet whenever the current index is the last existing column or
                ' beyond, so at least one column always exists after it. For example, with 9
                ' columns and index 9, the count becomes 10.
                If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                    sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
                End If
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).ForeColor = Color.Blue
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).BackColor = Color.FromArgb(227, 244, 255)
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, System.Byte.Parse("0"))
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 70
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text = dtPaidLeave.Rows(intLoopcolumns)(0)

                strPaidLeaves = dtPaidLeave.Rows(intLoopcolumns)(0)
                ' With the LW/CO/AL/OD customisation on, the comp-off balance column is the only
                ' editable one in this block; here it is also shown black on white, and its index
                ' is kept in intCompOffColumn. Every other balance column is locked.
                If blnPaidLeaveCustomizationLWCOALOD = True And strPaidLeaves = "CO" Then
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).ForeColor = Color.Black
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).BackColor = Color.White
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Locked = False
                    intCompOffColumn = intperLoopColumns
                Else
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Locked = True
                End If

                ' In employee-wise mode every leave code, including the default CL, goes into the
                ' encashment list. The Leave Encashment block further down is therefore always
                ' built in this mode.
                alAddedLeaves.Add(dtPaidLeave.Rows(intLoopcolumns)(0))
                intperLoopColumns = intperLoopColumns + 1
            Next
        ElseIf dsLeaveSchema.Tables(0).Rows.Count > 0 Then
            ' The FY of the first row marks the year being laid out; the loop stops at the first
            ' row from any other year.
            strPaidLeavesFy = dsLeaveSchema.Tables(0).Rows(0).Item("FY")
            strPaidLeaves = ""
            intStartColAttendanceRegister = 9
            intperLoopColumns = intStartColAttendanceRegister
            intAttendanceAllowancePaidLeavesToExcludeColumn = 0
            For intLoopcolumns = 0 To dsLeaveSchema.Tables(0).Rows.Count - 1
                If strPaidLeavesFy <> dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("FY") Then
                    Exit For
                End If
                ' Rows arrive sorted by PaidLeave, so comparing with the previous code adds one
                ' column per distinct code. With several rows for one code (for instance per
                ' category), only the first row's CarryForward and EncashFlag are used.
                If strPaidLeaves <> dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave") Then
                    If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                        sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
                    End If

                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).ForeColor = Color.Blue
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).BackColor = Color.FromArgb(227, 244, 255)
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, System.Byte.Parse("0"))
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 70
                    sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text = dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave")

                    strPaidLeaves = dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave")

                    If blnPaidLeaveCustomizationLWCOALOD = True And strPaidLeaves = "CO" Then
                        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Locked = False
                        intCompOffColumn = intperLoopColumns
                    Else
                        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Locked = True
                    End If

                    ' The header cell's Tag records carry-forward as 1 or 0; a null CarryForward
                    ' counts as 0.
                    sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Tag = IIf(IIf(IsDBNull(dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("CarryForward")) = True, False, dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("CarryForward")) = True, 1, 0)
                    ' Any carry-forward leave sets blnCarryForwardLeavePresent, which makes
                    ' NormExit load the opening balances.
                    If sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Tag = 1 Then
                        blnCarryForwardLeavePresent = True
                    End If
                    ' Only leaves with EncashFlag set, treating null as not set, get a column in
                    ' the Leave Encashment block in organisation mode.
                    If IIf(IsDBNull(dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("EncashFlag")) = True, False, dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("EncashFlag")) = True Then
                        alAddedLeaves.Add(sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text)
                    End If

                    intperLoopColumns = intperLoopColumns + 1
                End If
            Next
        Else
            GoTo Nodata
        End If


        ' Spans the "Paid Leaves Balance" title over the leave columns just added. For example,
        ' starting at 9 with three codes, intperLoopColumns ends at 12 and the span covers columns
        ' 9 to 11.
        sprAttaindenceReg_Sheet1.AddColumnHeaderSpanCell(0, intStartColAttendanceRegister, 1, intperLoopColumns - intStartColAttendanceRegister)
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intStartColAttendanceRegister).Text = "Paid Leaves Balance"
        ' intPaidLeavesbalanceColumn holds the first column after the balance block, which is
        ' where the utilised block begins.
        intPaidLeavesbalanceColumn = intperLoopColumns
        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        intStartColAttendanceRegister = intPaidLeavesbalanceColumn
        intperLoopColumns = intStartColAttendanceRegister
        strPaidLeaves = ""
        ' The utilised block repeats the leave codes in the same order as the balance block, so
        ' the two blocks stay the same width.
        If blnUseEmployeeWiseLeaveStructure = True Then
            For intLoopcolumns = 0 To dtPaidLeave.Rows.Count - 1
                If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                    ' Columns.Add inserts one column at this index, growing the sheet in the same
                    ' cases as the ColumnCount checks elsewhere.
                    sprAttaindenceReg_Sheet1.Columns.Add(intperLoopColumns, 1)
                End If
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 70
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intperLoopColumns).Text = dtPaidLeave.Rows(intLoopcolumns)(0)
                ' Builds a SQL field list with two fields per leave code: the code and "Encash"
                ' plus the code. For codes CL and EL it becomes
                ' A.[CL],A.[EncashCL],A.[EL],A.[EncashEL].
                If Trim(strSelectAttendanceQry) = "" Then
                    strSelectAttendanceQry = "A.[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                    strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & "Encash" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                Else
                    strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                    strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & "Encash" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                End If

                intperLoopColumns = intperLoopColumns + 1
            Next
        Else
            For intLoopcolumns = 0 To dsLeaveSchema.Tables(0).Rows.Count - 1
                If strPaidLeavesFy <> dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("FY") Then
                    Exit For
                End If
                ' The same sorted-row duplicate skip as in the balance block, so both blocks hold
                ' identical codes.
                If strPaidLeaves <> dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave") Then
                    If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                        sprAttaindenceReg_Sheet1.Columns.Add(intperLoopColumns, 1)
                    End If
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 70
                    sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
                    sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intperLoopColumns).Text = dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave")
                    If Trim(strSelectAttendanceQry) = "" Then
                        strSelectAttendanceQry = "A.[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                        strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & "Encash" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                    Else
                        strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                        strSelectAttendanceQry = strSelectAttendanceQry & ",A.[" & "Encash" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Text & "]"
                    End If
                    strPaidLeaves = dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("PaidLeave")

                    ' The utilised columns carry the same carry-forward Tag as their balance
                    ' columns, but only the balance block sets blnCarryForwardLeavePresent.
                    sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(1, intperLoopColumns).Tag = IIf(IIf(IsDBNull(dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("CarryForward")) = True, False, dsLeaveSchema.Tables(0).Rows(intLoopcolumns).Item("CarryForward")) = True, 1, 0)
                    intperLoopColumns = intperLoopColumns + 1
                End If
            Next
        End If

        ' Titles the utilised block; intStartColAttendanceRegister now points at its first column.
        sprAttaindenceReg_Sheet1.AddColumnHeaderSpanCell(0, intStartColAttendanceRegister, 1, intperLoopColumns - intStartColAttendanceRegister)
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intStartColAttendanceRegister).Text = "Paid Leaves  utilised for the month"

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        ' The total-deduction column shows two decimals, spans both header rows and is locked. Its
        ' index, intPaidLeaveColumn, moves with the number of leave codes.
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Locked = True
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Total Leaves To Be Deducted From Salary"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, System.Byte.Parse("0"))
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).BackColor = Color.FromArgb(227, 244, 255)
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).ForeColor = Color.Blue
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 100
        intPaidLeaveColumn = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1
        ' Unlike the other checks, this one grows the sheet only when the index lies outside it.
        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Overtime Hrs.(For Regular Days)"

        ' When overtime is always counted in days, each of the four overtime headers is renamed to
        ' a count of OT days; the column indexes stay the same.
        If blnAlwaysConsiderOvertimeInDays = True Then
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "No.of OT Days (Regular)"
        End If

        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 150
        intOvertimeHrsColumn = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If

        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Overtime Hrs.(For Holidays)"
        If blnAlwaysConsiderOvertimeInDays = True Then
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "No.of OT Days (Holidays)"
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 100
        intOTHRSColumnForHoliday = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Overtime Hrs.(For Weekly Offs)"
        If blnAlwaysConsiderOvertimeInDays = True Then
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "No.of OT Days (Weekly Offs)"
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 150
        intOTHRSColumnForWeekDayoff = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If

        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Overtime Hrs.(For Weekly Off cum Holiday)"
        If blnAlwaysConsiderOvertimeInDays = True Then
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "No.of OT Days (Weekly Off cum Holiday)"
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 150
        intOTHRSColumnForWeekDayCumHoliday = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        ' The header text is taken from strSpecialAll, and the width comes from GetPreferredWidth.
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = strSpecialAll
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        intSpecialCommission = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = strSpecialDeduction
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        intSpecialDeduction = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Paid Holidays"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        ' Paid Holidays is always laid out and recorded in intAttPaidHoliday;
        ' blnShowPaidHolidaysColumn only changes its visibility.
        If blnShowPaidHolidaysColumn = True Then
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Visible = True
        Else
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Visible = False
        End If

        intAttPaidHoliday = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Lay Off"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        intAttLayOff = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        ' Paid Lay Off has no index field; it is reached as the column after intAttLayOff.
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Paid Lay Off"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        ' Lay Off (the previous column) and Paid Lay Off are shown or hidden together.
        If blnShowLayOffColumn = True Then
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns - 1).Visible = True
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Visible = True
        Else
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns - 1).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Visible = False
        End If

        ' Moves past Paid Lay Off before laying out Extra Working Days.
        intperLoopColumns = intperLoopColumns + 1
        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue1
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Extra Working Days"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        intAttExtraWorkingDays = intperLoopColumns
        intperLoopColumns = intperLoopColumns + 1

        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
        End If
        ' The Arrears column holds "Details" buttons instead of values, and its index is kept in
        ' intAttArearsColumn.
        Dim ctAttArrears As New FarPoint.Win.Spread.CellType.ButtonCellType
        ctAttArrears.Text = "Details"
        ctAttArrears.ButtonColor = Color.FromArgb(227, 244, 255)
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttArrears
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Arrears"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).GetPreferredWidth
        intAttArearsColumn = intperLoopColumns
        ' The four overtime columns keep their positions and recorded indexes even when hidden, so
        ' later column numbers do not change with this setting.
        If blnShowOvertimeColumn = False Then
            sprAttaindenceReg_Sheet1.Columns(intOvertimeHrsColumn).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intOTHRSColumnForHoliday).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intOTHRSColumnForWeekDayoff).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intOTHRSColumnForWeekDayCumHoliday).Visible = False
        End If


        ' The encashment block is one checkbox column ("Encash Leaves") followed by one
        ' two-decimal column per leave in alAddedLeaves.
        If alAddedLeaves.Count > 0 Then
            intperLoopColumns = intperLoopColumns + 1
            If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
            End If
            Dim ctAttRegnumValue3 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intperLoopColumns).Text = "Encash Leaves"
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue3
            sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 120
            intAttLeaveEncashmentColumn = intperLoopColumns

            For intLoopcolumns = 0 To alAddedLeaves.Count - 1
                intperLoopColumns = intperLoopColumns + 1
                If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                    sprAttaindenceReg_Sheet1.ColumnCount = sprAttaindenceReg_Sheet1.ColumnCount + 1
                End If
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intperLoopColumns).Text = alAddedLeaves(intLoopcolumns)
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 50
                sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).CellType = ctAttRegnumValue2
            Next
            ' The title cell is the checkbox column, counted back from the last leave column. For
            ' example, checkbox at 30 and two leaves at 31 and 32 give 32 - 2 = 30, with a span of
            ' 3.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns - alAddedLeaves.Count).ColumnSpan = alAddedLeaves.Count + 1
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns - alAddedLeaves.Count).Text = "Leave Encashment"
        End If

        ' The special allowance and deduction columns are always created and only hidden, keeping
        ' intSpecialCommission and intSpecialDeduction valid.
        If SpecialCommissionApplicable = False Then
            sprAttaindenceReg_Sheet1.Columns(intSpecialCommission).Visible = False
        End If

        If SpecialDeductionApplicable = False Then
            sprAttaindenceReg_Sheet1.Columns(intSpecialDeduction).Visible = False
        End If
        ' The normal path skips the Nodata layout and goes straight to the opening-balance load.
        GoTo NormExit
Nodata:
        ' In the Nodata layout, column 7 becomes the total-deduction column and intPaidLeaveColumn
        ' is set to 7. No leave blocks and no trailing columns are created.
        intperLoopColumns = 7
        If intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount AndAlso intperLoopColumns >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
            sprAttaindenceReg_Sheet1.Columns.Add(intperLoopColumns, 1)
        End If
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).Text = "Total Leaves To Be Deducted From Salary"
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).BackColor = Color.FromArgb(195, 225, 255)
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprAttaindenceReg_Sheet1.Columns(intperLoopColumns).Width = 150
        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intperLoopColumns).RowSpan = 2
        intPaidLeaveColumn = intperLoopColumns
NormExit:
        ' Opening balances for every employee of this deductor are loaded only when some leave
        ' carries forward. The flag was reset at the start, so this runs only after the
        ' organisation-mode balance loop finds such a leave.
        If blnCarryForwardLeavePresent = True Then
            Dim adLeavesOpeningBalance As New SqlDataAdapter
            StrSql = "Select * From" & " [Employee Leaves Opening Balance]" & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            Call CheckDatabaseConnection()
            adLeavesOpeningBalance = New SqlDataAdapter(StrSql, cnTpForms)
            adLeavesOpeningBalance.Fill(dsLeavesOpeningBalance, "OpeningBalance")
        End If

' Shared exit for the normal path and the error path: it clears the shared SQL text and command
' and closes the shared reader.
ExitProc:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub

ErrHandler:
        ' After logging, execution resumes at ExitProc, so the caller continues with whatever
        ' layout was built before the error.
        Call LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure - LoadLeveSchema", True)
        Resume ExitProc
    End Sub
End Class
