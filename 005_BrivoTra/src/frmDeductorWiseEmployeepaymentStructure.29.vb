' Builds a full-and-final settlement statement for one employee on the settlement form's
' spreadsheet. It reads that employee's row from the payment summary sheet, the same row index of
' the attendance register, the employee dataset and a material-supplied table. One row cursor
' fills the sheet from top to bottom: a fixed four-row header, an optional leave table, an
' earnings half beside a deductions half, any material recoveries, and the net value with a remark
' row. Earnings and deductions are totalled as they are written. The notice-period shortfall
' written into the header is read back to add a deduction prorated from each earning component.
' The form-level column indexes for gross salary, PF, TDS, ESIC, advance, loan and the optional
' items must already point at the right payment summary columns before the method runs.
Imports BrivoTra.TPFormMain
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the settlement sheet for payment summary row intRow, taking intNoticePeriod as the
    ''' notice served in the same unit as the organisation's ServiceNoticePeriod. Any runtime error
    ''' jumps to PtrError, which logs it and resumes at Labelexit so the cursor is restored and the
    ''' reader closed. In that case the partly filled sheet is left as it is and the settlement form
    ''' is not shown.
    ''' </summary>
    Private Sub PrepareFullandFinalSettlement(ByVal intRow As Integer, ByVal intNoticePeriod As Integer)
        On Error GoTo PtrError
        ' The wait cursor is reset only at Labelexit, which both the normal path and the error
        ' path reach.
        Cursor = Cursors.WaitCursor
        Dim intMergeRow As Integer
        ' Running total of every earning written: the components plus commission, overtime and
        ' leave encashment when present.
        Dim dblEarningAmount As Double
        ' Running total of every deduction written, including the notice shortfall amount and the
        ' material costs; the net value is earnings minus this.
        Dim dblDeductionAmount As Double
        ' Sum of the shortfall deduction, built one earning component at a time inside the
        ' earnings loop and used only when the header shortfall is positive.
        Dim dblReductionNoticePeriodamount As Double
        Dim dblBorderUnderlineStyle As FarPoint.Win.LineBorder
        ' Black, one-pixel border on the right and bottom edges only; applied cell by cell so that
        ' adjacent cells together draw a grid.
        dblBorderUnderlineStyle = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
        ' A single NumberCellType instance with two decimals is assigned to every amount cell
        ' below, so its settings are shared by all of them.
        Dim intnumbers As New FarPoint.Win.Spread.CellType.NumberCellType
        intnumbers.DecimalPlaces = 2
        intnumbers.MaximumValue = 9999999999.0

        ' The flag is set before any other work, so it is already raised even if building the
        ' sheet later fails.
        blnFullandFinalReportFromAttendance = True
        CheckDatabaseConnection()

        ' DataTable.Select filter that matches MasterID against column 0 of the payment summary
        ' row; the same column 0 text is later passed as EmployeeID to the material query.
        Dim strQuery As String = "MasterID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & ""
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.GrayAreaBackColor = Color.Transparent
        ' Dropping the row count to zero before setting it to ten discards whatever an earlier
        ' settlement left on the sheet.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount = 0
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount = 10
        ' The header block uses rows 0 to 3, with labels in columns 0 and 2 and values in columns
        ' 1 and 3.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(0, 0).Text = "Emp. Code"
        ' The employee code comes from the second column of the row header, not from the data
        ' cells.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(0, 1).Text = sprpaymentSummary_Sheet1.RowHeader.Cells(intRow, 1).Text
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(1, 0).Text = "Employee Name"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(1, 1).Text = sprpaymentSummary_Sheet1.Cells(intRow, 1).Text
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(2, 0).Text = "Joining Date"

        ' IIf evaluates both of its arguments, so Select runs twice here. If no dsEmployee row
        ' matches the MasterID, indexing the empty result raises an error that ends in PtrError.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(2, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select(strQuery)(0).Item("JoinDate")), "", dsEmployee.Tables(0).Select(strQuery)(0).Item("JoinDate"))
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 0).Text = "Notice Period"
        ' Shows the organisation-wide notice period; the shortfall beside it is measured against
        ' this same value.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 1).Text = frmOrganisationIndex.ServiceNoticePeriod
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(0, 2).Text = "Department"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(0, 3).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select(strQuery)(0).Item("Department")), "", dsEmployee.Tables(0).Select(strQuery)(0).Item("Department"))
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(1, 2).Text = "Designation"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(1, 3).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select(strQuery)(0).Item("Designation")), "", dsEmployee.Tables(0).Select(strQuery)(0).Item("Designation"))
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(2, 2).Text = "Leaving Date"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(2, 3).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select(strQuery)(0).Item("LeavingDate")), "", dsEmployee.Tables(0).Select(strQuery)(0).Item("LeavingDate"))
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 2).Text = "Notice Period Shartfall"
        ' The shortfall is the organisation's notice period minus the period served, floored at
        ' zero: 30 and 12 give 18, while 30 and 45 give 0. Later steps read this cell back, so it
        ' is the only source of the shortfall.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 3).Text = IIf(frmOrganisationIndex.ServiceNoticePeriod - intNoticePeriod <= 0, 0, frmOrganisationIndex.ServiceNoticePeriod - intNoticePeriod)
        ' Applies the border to the whole four-by-four header range in one call.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(0, 0, 3, 3).Border = dblBorderUnderlineStyle

        ' intMergeRow always holds the next free sheet row; each section writes at it and then
        ' advances it.
        intMergeRow = 4

        ' Leave columns start at column 9 of the attendance register and stop before
        ' intPaidLeavesbalanceColumn, so the section is built only when at least one such column
        ' exists. For example, a value of 12 gives three leave rows, from columns 9, 10 and 11.
        If intPaidLeavesbalanceColumn - 9 > 0 Then

            ' This guard recurs before every write. Once the cursor reaches the last existing row,
            ' one row is appended, so a spare row always lies below the row being written.
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Leave Details"
            ' The section title spans all four columns and is centred.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).ColumnSpan = 4
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            intMergeRow = intMergeRow + 1
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            ' Caption row for the leave table; the amount columns in the rows below follow this
            ' order.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Leave Type"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = "Accumulation"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Availed"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = "Balance for Encash"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Locked = True
            intMergeRow = intMergeRow + 1

            ' The attendance register is read at the same row index intRow as the payment summary,
            ' so both sheets must list employees in the same order.
            For d As Int32 = 9 To intPaidLeavesbalanceColumn - 1
                If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                    frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
                End If
                ' The leave type name is the caption in the second column-header row of the
                ' register.
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, d).Text
                ' The register keeps the accumulated leave in each cell's Tag and the remaining
                ' balance in its Text. Val turns each into a number and gives 0 for empty or
                ' non-numeric text.
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, d).Tag)
                ' Availed is derived as accumulation minus balance: a Tag of 12 and a Text of 4
                ' show 8 availed and 4 left for encashment.
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, d).Tag) - Val(sprAttaindenceReg_Sheet1.Cells(intRow, d).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprAttaindenceReg_Sheet1.Cells(intRow, d).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1, intMergeRow, 3).CellType = intnumbers
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                intMergeRow = intMergeRow + 1
            Next
        End If

        ' Presizes the sheet to 100 rows, so the growth guard only starts adding rows once the
        ' statement passes that length; unused rows are trimmed at the end.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount = 100

        If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
        End If
        ' Section title, followed by a sub-heading row that splits the sheet into an earnings half
        ' in columns 0 and 1 and a deductions half in columns 2 and 3.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Earnings & Deduction Details"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).ColumnSpan = 4
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Border = dblBorderUnderlineStyle
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        intMergeRow = intMergeRow + 1
        If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
        End If
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Earnings"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).ColumnSpan = 2
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Border = dblBorderUnderlineStyle
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Deductions"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).ColumnSpan = 2
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Border = dblBorderUnderlineStyle
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        intMergeRow = intMergeRow + 1

        ' Remembers the first earnings row so the deductions loop can restart there and fill
        ' columns 2 and 3 beside the earnings.
        Dim intMergeRow1 As Integer = intMergeRow
        ' Earning components are the payment summary columns from 6 up to, but not including, the
        ' gross salary column. Each component gets a row with its caption and amount, even when
        ' the amount is zero.
        For d As Int32 = 6 To intGrossSalaryColumn - 1

            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            ' The caption comes from the second column-header row of the payment summary, as it
            ' does for the deductions.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, d).Text
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, d).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).CellType = intnumbers
            ' The border across all four columns and the number format on column 3 are set here
            ' too, so any deduction later written into these rows shares that styling.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            ' Each component's shortfall deduction is the component times the shortfall, divided
            ' by the value in payment summary column 3, rounded to a whole number. For example,
            ' 15000 with a shortfall of 18 and 30 in column 3 gives 9000. Math.Round without
            ' digits rounds exact halves to the even number.
            If Val(frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 3).Text) > 0 Then
                dblReductionNoticePeriodamount = dblReductionNoticePeriodamount + Math.Round(Val(sprpaymentSummary_Sheet1.Cells(intRow, d).Text) * Val(frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 3).Text) / Val(sprpaymentSummary_Sheet1.Cells(intRow, 3).Text))
            End If
            ' Components are added at full value; the shortfall reduction is kept apart and later
            ' counted as a deduction instead.
            dblEarningAmount = dblEarningAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, d).Text)
            intMergeRow = intMergeRow + 1
        Next

        ' Commission, overtime and leave encashment follow the components only when their column
        ' index is above zero and the employee's amount is positive, so zero amounts get no row.
        If intCommissionPayableColumn > 0 Then
            If Val(sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Text) > 0 Then
                If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                    frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
                End If
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Commission"
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).CellType = intnumbers
                dblEarningAmount = dblEarningAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intCommissionPayableColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
                intMergeRow = intMergeRow + 1
            End If
        End If

        ' Overtime follows the same rule as commission: its column must be set and its amount
        ' positive.
        If intOvertimeColumn > 0 Then
            If Val(sprpaymentSummary_Sheet1.Cells(intRow, intOvertimeColumn).Text) > 0 Then
                If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                    frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
                End If
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Overtime"
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intOvertimeColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).CellType = intnumbers
                dblEarningAmount = dblEarningAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intOvertimeColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
                intMergeRow = intMergeRow + 1
            End If
        End If

        ' Leave encashment follows the same rule and is the last possible earning row.
        If intLeaveEncashmentColumn > 0 Then
            If Val(sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn).Text) > 0 Then
                If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                    frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
                End If
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Leave Encashment"
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).CellType = intnumbers
                dblEarningAmount = dblEarningAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intLeaveEncashmentColumn).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
                intMergeRow = intMergeRow + 1
            End If
        End If

        ' intMergeRow2 keeps the row after the last earning, and the cursor returns to the first
        ' earnings row for the deductions.
        Dim intMergeRow2 As Integer = intMergeRow
        intMergeRow = intMergeRow1
        ' Deduction components are the columns strictly between gross salary and PF: gross at 15
        ' and PF at 19 give columns 16, 17 and 18. When PF directly follows gross salary, the loop
        ' does not run.
        For d As Int32 = intGrossSalaryColumn + 1 To intPFColumn - 1
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            ' Writes into columns 2 and 3 of rows that may already hold an earning. If deductions
            ' outnumber earnings, the rows past the last earning get only deduction cells.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, d).Text
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, d).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, d).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        Next


        ' TDS, PF, ESIC, advance and loan are each read from their own column and get a row only
        ' when positive, always in that order, below the deduction components.
        If Val(sprpaymentSummary_Sheet1.Cells(intRow, intTDSColumn).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "TDS"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intTDSColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intTDSColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If

        ' PF is read from the column that also ends the deduction component range, so it is listed
        ' here on its own rather than inside that loop.
        If Val(sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "PF"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intPFColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If

        If Val(sprpaymentSummary_Sheet1.Cells(intRow, intESICColumn).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "ESIC"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intESICColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intESICColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If

        ' The advance row shows this month's amount from the payment summary.
        If Val(sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Advance"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intAdvanceColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If


        ' The loan installment is the last fixed deduction before the shortfall row.
        If Val(sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Loan Installment"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = Val(sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + Val(sprpaymentSummary_Sheet1.Cells(intRow, intLoanColumn).Text)
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If

        ' The shortfall row appears only when the header shortfall is positive. That is also the
        ' only case in which the earnings loop added to the shortfall sum, so the row and the
        ' total always agree.
        If Val(frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(3, 3).Text) > 0 Then
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Amount of shortfall in Notice Period"
            ' The amount is the sum of the rounded per-component values, so it can differ by a few
            ' units from rounding the prorated total once.
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = dblReductionNoticePeriodamount
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).CellType = intnumbers
            dblDeductionAmount = dblDeductionAmount + dblReductionNoticePeriodamount
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Far
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).CellType = intnumbers
            intMergeRow = intMergeRow + 1
        End If

        strSql = "(Select Emp.EmpId,Emp.FirstName,Emp.MiddleName,Emp.LastName,Emp.Department,Emp.Designation" & _
                       ",EmpAdvance.*" & _
                        " From [EmployeeInfo] Emp" & _
                        " INNER JOIN " & _
                        " (Select M.EmployeeID,M.AdvanceDate,M.AdvanceTaken,M.AdvanceDeducted,P.AdvanceAdjusted" & _
                            " From " & _
                                " (Select X.EmployeeID,X.AdvanceDate,IsNull(Sum(X.AdjustedAmount),0) As AdvanceTaken,ISNULL(SUM(X.AdDeducted),0) As AdvanceDeducted" & _
                                " From " & _
                                " (Select EmployeeID,AdvanceDate,AdjustedAmount,Remark,B.*,AdDeducted = Case When isnull(B.Advance,0)>0 then AdjustedAmount End" & _
                                " From [Advance Adjustment Details]" & _
                                " LEFT JOIN " & _
                                " (Select EmployeeID as SalaryID,Advance,AdvanceMonth From [Monthly Salary Details] Where DeductorAssesseeNO=" & intDeductorAssesseeNo.ToString & ") B " & _
                                " On EmployeeID=B.SalaryID And (Month+'-'+Year)=B.AdvanceMonth Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString().ToString & " ) X " & _
                                " Where X.EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & "" & _
                                " Group By X.EmployeeID,X.AdvanceDate) M " & _
                        " LEFT JOIN " & _
                        " (Select X.EmployeeID,X.AdvanceDate,IsNull(Sum(X.AdjustedAmount),0) As AdvanceTaken1,ISNULL(SUM(X.AdjustedAmount),0) As AdvanceAdjusted" & _
                            " From " & _
                            " (Select EmployeeID,AdvanceDate,AdjustedAmount,Remark,B.*" & _
                            " From [Advance Adjustment Details]" & _
                            " LEFT JOIN  " & _
                                " (Select EmployeeID as SalaryID,Advance,AdvanceMonth From [Monthly Salary Details] Where DeductorAssesseeNO=" & intDeductorAssesseeNo.ToString & ") B " & _
                            " On EmployeeID=B.SalaryID And (Month+'-'+Year)=B.AdvanceMonth Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) X" & _
                            " Where X.Remark Is Not Null And X.Remark <> '' And X.EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & "" & _
                            " Group By X.EmployeeID,X.AdvanceDate ) P " & _
                        " On M.EmployeeID=P.EMployeeID And M.AdvanceDate=P.AdvanceDate ) EmpAdvance" & _
                        " On Emp.EmployeeID=EmpAdvance.EmployeeID " & _
                        " UNION ALL " & _
                        " Select Emp.EmpID,Emp.FirstName,Emp.MiddleName,Emp.LastName,Emp.Department,Emp.Designation,EmpAdvance.*" & _
                        " From [EmployeeInfo] Emp" & _
                        " INNER JOIN " & _
                        " (Select X.EmployeeID,X.AdvanceDate,ISNULL(Sum(X.Advance),0) As AdvanceTaken,IsNULL(Sum(X.AdvanceAcuallyDeucted),0) As AdvanceDeducted ,0 As AdvanceAdjusted" & _
                        " From " & _
                        " (Select EmployeeId,Advance,AdvanceDate,B.AdvanceDeducted,AdvanceAcuallyDeucted = Case When Isnull(B.AdvanceDeducted,0)>0 Then Advance End" & _
                        " From [Employee Monthly Advance Details]" & _
                        " LEFT JOIN " & _
                        " (Select EmployeeID As SalaryID,Advance as AdvanceDeducted,AdvanceMonth From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B " & _
                        " On EmployeeID=B.SalaryID And (Upper(Left(Convert(nvarchar,AdvanceDate,107),3))+'-'+Right(Convert(nvarchar,AdvanceDate,107),4))=B.AdvanceMonth " & _
                        " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) X" & _
                        " Where X.EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & "" & _
                        " Group By  X.EmployeeID,X.AdvanceDate ) EmpAdvance" & _
                        " On Emp.EmployeeID=EmpAdvance.EmployeeID" & _
                        " Where Emp.EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString & ")" & _
                        " Order By Emp.EmpID,EmpAdvance.AdvanceDate DESC "

        ' The next section must start below whichever half ran longer, so the cursor takes the
        ' larger of the earnings end and the deductions end. If earnings ended at row 20 and
        ' deductions at row 17, the cursor stays at 20.
        If intMergeRow2 < intMergeRow Then
            intMergeRow = intMergeRow
        Else
            intMergeRow = intMergeRow2
        End If
        ' Material recoveries come from a parameterised query filtered by deductor and employee
        ' id, ordered by issue date.
        strSql = "Select * From [Material Supplied] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID Order By IssueDate"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(strSql, cnTPForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        ' The employee id is passed as the cell's text, the same column 0 value used in the
        ' dataset lookup.
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRow, 0).Text.ToString)
        ' A CommandTimeout of 0 lets the query run with no time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' The section title and column captions are written only when at least one material row
        ' exists.
        If sqlReaderTPForms.HasRows Then

            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Material Supplied Recovery (If Any)"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).ColumnSpan = 4
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            intMergeRow = intMergeRow + 1
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Particular"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = "Issue Date"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = "Cost"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 3).Text = "Remark"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Locked = True
            intMergeRow = intMergeRow + 1
            ' Each material row becomes one sheet row. The remark column is captioned but left
            ' empty, so it can be filled in by hand.
            While sqlReaderTPForms.Read
                If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                    frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
                End If
                ' A null description or issue date shows as empty text, and a null cost shows as
                ' 0.
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MaterialDescription")), "", sqlReaderTPForms.Item("MaterialDescription"))
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("IssueDate")), "", sqlReaderTPForms.Item("IssueDate"))
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MaterialCost")), 0, sqlReaderTPForms.Item("MaterialCost"))
                ' The cost is summed by reading back the cell text just written, so it passes
                ' through Val like the other amounts.
                dblDeductionAmount = dblDeductionAmount + Val(frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).Text)
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).CellType = intnumbers
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 3).Border = dblBorderUnderlineStyle
                intMergeRow = intMergeRow + 1
            End While
        End If
        ' Closed here on the normal path; Labelexit closes it again, which also covers an error
        ' raised while reading.
        sqlReaderTPForms.Close()

        If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
        End If
        ' The net value is total earnings minus total deductions; the header and the leave table
        ' add nothing to either. For example, 40000 earned and 45500 deducted shows -5500.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "F&F Value"
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = dblEarningAmount - dblDeductionAmount
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).ColumnSpan = 2
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 2).Border = dblBorderUnderlineStyle
        ' A negative net adds a second row with the amount the employee owes as a positive number,
        ' 5500 in that example.
        If dblEarningAmount - dblDeductionAmount < 0 Then
            intMergeRow += 1
            If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
                frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
            End If
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Employee need to pay"
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 1).Text = dblDeductionAmount - dblEarningAmount
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 2).ColumnSpan = 2
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0, intMergeRow, 2).Border = dblBorderUnderlineStyle
        End If

        ' The remark row goes one row past the last one written and spans all four columns for
        ' free text.
        intMergeRow = intMergeRow + 1
        If intMergeRow >= frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount - 1 Then
            frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Rows.Count + 1
        End If

        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).ColumnSpan = 4
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Text = "Remark "
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.Cells(intMergeRow, 0).Border = dblBorderUnderlineStyle
        ' Trims the sheet to its non-empty rows, dropping the unused rows left from the 100-row
        ' presize and the spare rows added by the guard. The remark row holds text, so it stays.
        frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.RowCount = frmEmployeeFinalSettelmentForm.sprFinalSettlement.ActiveSheet.NonEmptyRowCount
        ' The form is shown only after the whole sheet has been built, and never when an error cut
        ' the build short.
        frmEmployeeFinalSettelmentForm.Show()
        frmEmployeeFinalSettelmentForm.BringToFront()

' Reached on the normal path and through Resume from PtrError; it clears the shared query text and
' command, closes the reader if one exists, and restores the cursor.
Labelexit:
        strSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then
            sqlReaderTPForms.Close()
        End If
        Cursor = Cursors.Default
        Exit Sub

PtrError:
        ' Logs the error text with the form and method name, then continues at Labelexit for
        ' cleanup.
        LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - PrepareFullandFinalSettlement", True)
        Resume Labelexit

    End Sub
End Class
