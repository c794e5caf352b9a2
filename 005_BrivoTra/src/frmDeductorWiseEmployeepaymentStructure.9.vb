' Validates and recalculates a row of the attendance register spread whenever one of its cells is
' edited, branching on the edited column. Edits in the paid-leave columns are checked against the
' row's balance cells and against the monthly limits in dsLeaveSchema, looked up per employee or
' per category depending on blnUseEmployeeWiseLeaveStructure, with optional borrowing from next
' year's balance; a rejected value is set to 0. Leave edits and edits to columns 7 and 8 then
' reach the PaidDays block, which rebuilds the attendance total and fills column 5 or 7 and the
' paid-leave column. Lay-off and paid-holiday edits are copied to blank unlocked cells in other
' rows and recomputed row by row, while paid lay-off and leave encashment edits are checked under
' OtherColumns. A runtime error is logged through Errors.LogError and ends the handler.
Imports TaxPro
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control moves through labels rather than nesting: PaidDays recomputes the edited row,
    ''' OtherColumns handles columns outside the leave block, and ExitPart is the exit that ErrPart
    ''' resumes to.
    ''' </summary>
    Private Sub sprAttaindenceReg_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAttaindenceReg.EditChange
        'imp don't add any code before error handler
        On Error GoTo ErrPart
        ' Runs after On Error is set, so anything raised here goes to ErrPart and is logged rather
        ' than escaping the event.
        Call TPFormMain.CheckDatabaseConnection()

        Dim rowindex As Integer
        Dim colindex As Integer
        ' The PaidDays block adds onto TotalAttendance without resetting it, so it must still be 0
        ' when a leave edit or a column 7 or 8 edit reaches that block.
        Dim TotalAttendance As Double = 0
        Dim LWPDays As Double = 0
        Dim PaidDays As Double = 0
        Dim balanceLeaves As Double = 0
        Dim LeavesAllowOnDailyWages As Double = 0

        Dim FYText As String
        Dim tag As Long
        Dim PaidLeaveOnDailyWagesPosition As Object

        ' Leave-type columns run from intPaidLeavesbalanceColumn up to the column before
        ' intPaidLeaveColumn. Row 1 of the column header holds each column's leave code, and every
        ' lookup below uses that code as PaidLeave.
        If e.Column >= intPaidLeavesbalanceColumn And e.Column <= intPaidLeaveColumn - 1 Then
            'check validation
            If blnUseCalendarYearForLeaveManagement = True And (cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR") And cboMonth.SelectedIndex > 0 Then
                ' With calendar-year leave management, JAN to MAR (when the month list index is
                ' above 0) belong to the following year. FYText is therefore rebuilt from the last
                ' four characters of the year text and that number plus one, so text of the form
                ' "A-B" becomes "B-(B+1)".
                tag = Convert.ToInt64(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) + 1
                FYText = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) & "-" & tag.ToString
            Else
                ' Otherwise the year text is used as selected. The category branch compares only
                ' its first four characters against FY.
                FYText = cboFinancialYear.Text
            End If
            ' Employee-wise structures are matched on the employee ID in column 0. The other
            ' branch matches on the category name in column 2.
            If blnUseEmployeeWiseLeaveStructure = True Then
                'check leave availability balance 
                Dim PaidLeaveAllocatedcolumn As Integer
                ' A leave column's balance cell lies this offset to its left, so the first leave
                ' column maps to column 9 and each later one to the next column. For example, with
                ' intPaidLeavesbalanceColumn at 20 the offset is 11, and column 22 reads its
                ' balance from column 11.
                PaidLeaveAllocatedcolumn = intPaidLeavesbalanceColumn - 9
                ' An entry above the balance is rejected unless blnAdjustPaidLeaveInNextYear
                ' allows borrowing. Only entries within the balance reach the monthly-limit checks
                ' in the Else part.
                If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value) < VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) Then
                    If blnAdjustPaidLeaveInNextYear = False Then
                        MsgBox("Maximum Leaves can be utilised are " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value).ToString, MsgBoxStyle.Information)
                        ' Each rejection zeroes the cell and jumps to PaidDays, so the row totals
                        ' are rebuilt from the reset value.
                        sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                    Else
                        ' With the LW/AL/OD customization, the LW, AL and OD columns may exceed
                        ' the balance without a prompt. LW also records its days for the totals.
                        If blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text = "LW" Then
                            LWPDays = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text)
                        ElseIf blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text = "AL" Then
                        ElseIf blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text = "OD" Then
                        Else
                            ' The balance cell's Tag must be non-zero for borrowing to be offered.
                            ' A zero or non-numeric Tag rejects the entry just as when adjustment
                            ' is off.
                            If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Tag) = 0 Then
                                MsgBox("Maximum Leaves can be utilised are " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value).ToString, MsgBoxStyle.Information)
                                sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                            End If
                            ' Answering No rejects the entry like the other cases. Answering Yes
                            ' keeps the entry positive in this branch, unlike the category branch.
                            If MsgBox("As all the " & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "(s) are utilised , these leaves will be deducted from next year's balance." & vbNewLine & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
                                sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                            Else
                                ' Rewriting the cell through Val normalises its text to a plain
                                ' number; for example, "2.50" becomes 2.5.
                                sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text)
                            End If
                        End If
                    End If
                Else
                    'check leave structure
                    If dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'").Length > 0 Then
                        '08.02.2017
                        If VB.IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) > 0 Then
                            ' MonthlyAllowedLeaves comes from the matching structure with the
                            ' latest StructureEffectiveFY not after FYText. A null limit counts as
                            ' 0 and turns the check off; with a limit of 2, an entry of 3 is
                            ' rejected.
                            If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) > VB.IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) Then
                                MsgBox("You can not take " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value).ToString & Space(1) & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & " in a month." & vbCrLf & "Maximum " & IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")).ToString & " leave(s) are allowed in a month.", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                            End If
                        End If
                    End If

                    ' This minimum check applies only when some structure for the employee, leave
                    ' and year has SetMnthlyLeaveMinMax=1. The limit it compares against still
                    ' comes from the latest matching structure, whatever that structure's flag is.
                    If dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "' And SetMnthlyLeaveMinMax=1").Length > 0 Then
                        If VB.IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) > 0 Then
                            ' Together with the maximum check above, a flagged leave must be
                            ' entered at exactly the monthly limit. With a limit of 2, both 1 and
                            ' 3 are reset to 0.
                            If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) < VB.IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) Then
                                MsgBox("You should take " & IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And StructureEffectiveFY<='" & FYText & "'", "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")).ToString & Space(1) & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & " in a month.", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                            End If
                        End If
                    End If
                End If
            Else
                ' Category rules need a category name in column 2. Without one, the entry is
                ' zeroed and no lookup runs.
                If Trim(sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text) = "" Then
                    sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                End If
                Dim PaidLeaveAllocatedcolumn As Integer
                ' This is the same offset as in the employee-wise branch. The category lookups
                ' below check that a structure matches the leave, category and year before
                ' reading row (0), and apply no monthly limit when none does.
                PaidLeaveAllocatedcolumn = intPaidLeavesbalanceColumn - 9
                'check leave structure
                If dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'").Length > 0 AndAlso IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")) > 0 Then
                    ' The category limit comes from the structure with the greatest FY not above
                    ' the first four characters of FYText. With MonthlyLeaves of 1, for example,
                    ' an entry of 2 is rejected.
                    If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) > IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")) Then
                        MsgBox("You can not take " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value).ToString & Space(1) & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & " in a month." & vbCrLf & "Maximum " & IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")).ToString & " leave(s) are allowed in a month.", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                    End If
                End If
                ' The min/max flag is read from the first structure row with this leave code,
                ' regardless of category or year, and a null counts as False. If no row has this
                ' leave code, indexing (0) raises, and the handler logs the error and exits.
                If IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "'")(0).Item("SetMnthlyLeaveMinMax")), False, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "'")(0).Item("SetMnthlyLeaveMinMax")) = True Then
                    If dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'").Length > 0 AndAlso IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")) > 0 Then
                        ' As in the employee-wise branch, when the flag is set a value below
                        ' MonthlyLeaves is rejected, so only the limit itself passes both checks.
                        If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) < IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")) Then
                            MsgBox("You should take " & VB.IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And CategoryName='" & sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text & "' And FY<='" & VB.Left(FYText, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")).ToString & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & " at a time.", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                        End If
                    End If
                End If
                ' Unlike the employee-wise branch, the balance check here runs after the monthly
                ' limits, for every entry that passed them, and it has no LW/AL/OD exemption.
                If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value) < VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) Then
                    If blnAdjustPaidLeaveInNextYear = False Then
                        MsgBox("Maximum Leaves can be utilised are " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value).ToString, MsgBoxStyle.Information)
                        sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                    Else
                        If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Tag) = 0 Then
                            MsgBox("Maximum Leaves can be utilised are " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column - PaidLeaveAllocatedcolumn).Value).ToString, MsgBoxStyle.Information)
                            sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                        End If
                        If MsgBox("As all the " & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "(s) are utilised , these leaves will be deducted from next year's balance." & vbNewLine & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
                            sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : GoTo PaidDays
                        Else
                            ' An accepted over-balance entry is stored negated, so 3 becomes -3.
                            ' The attendance sums take absolute values, so the sign does not
                            ' change the days counted.
                            sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = -VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text)
                        End If
                    End If
                End If
            End If
        Else
            ' Outside the leave columns, edits to columns 5, 7 and 8 and to the lay-off and
            ' paid-holiday columns are handled here. Any other column goes to OtherColumns.
            Select Case e.Column()
                ' Editing column 5 derives column 7 as the remaining days. For example, 30 days in
                ' column 4, a leave total of 3, 2 paid holidays, 1 in column 8 and no lay-off give
                ' attendance 6 and an allowance of 24; with 20 in column 5, column 7 becomes 4.
                Case 5
                    TotalAttendance = 0 : PaidDays = 0 : LWPDays = 0
                    ' Leave cells are summed as absolute values, so negative (borrowed) entries
                    ' count as days taken. Only the last LW column found is taken back off the
                    ' total.
                    For colindex = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        If blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, colindex).Text = "LW" Then
                            LWPDays = Math.Abs(VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text))
                        End If
                        TotalAttendance = TotalAttendance + VB.IIf(VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text) < 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text) * -1, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text))
                    Next
                    TotalAttendance = TotalAttendance - LWPDays
                    TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttPaidHoliday).Value)
                    TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Value)
                    TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff).Value)
                    LeavesAllowOnDailyWages = VB.IIf((VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - TotalAttendance) <= 0, 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - TotalAttendance)
                    sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text = VB.IIf(LeavesAllowOnDailyWages - VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) <= 0, 0, LeavesAllowOnDailyWages - VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text))
                    'paiddays
                    PaidLeaveOnDailyWagesPosition = VB.Split(sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Text, ",")
                    ' Column 3 holds comma-separated fields. When the eighth field, compared in
                    ' upper case, is "ON DAILYWAGES", the paid-leave column adds column 8 to
                    ' column 7 (for example 4 + 1 = 5). Fewer than eight fields makes the index
                    ' raise, and the error is logged.
                    If UCase(PaidLeaveOnDailyWagesPosition(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text)
                    Else
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
                    End If
                    ' Returns here so PaidDays does not recalculate columns 5 and 7 a second time.
                    Exit Sub
                ' A lay-off or paid-holiday value is copied to every other non-empty row whose
                ' cell in that column is blank or 0 and unlocked. Rows that already hold a value
                ' keep it.
                Case intAttLayOff, intAttPaidHoliday
                    For rowindex = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1
                        ' The flag is raised at the start of each pass of the loop and lowered
                        ' after each recomputed row and again after the loop.
                        blnPaidHolidayEdited = True
                        Dim blnRowCopied As Boolean = False
                        If rowindex <> e.Row And VB.Val(VB.Trim(sprAttaindenceReg_Sheet1.Cells(rowindex, e.Column).Text)) = 0 And sprAttaindenceReg_Sheet1.Cells(rowindex, e.Column).Locked = False Then
                            blnPaidHolidayEdited = True
                            sprAttaindenceReg_Sheet1.Cells(rowindex, e.Column).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text)
                            blnRowCopied = True
                        End If
                        ' Only the edited row and the rows that just received the copied value are
                        ' recomputed. All other rows keep their figures.
                        If rowindex = e.Row Or blnRowCopied = True Then
                            If blnPaidHolidayEdited = True Then
                                Dim rw As Integer
                                Dim totattend As Double = 0
                                Dim leavecreditvar As Double = 0
                                Dim leaveallowe As Double = 0
                                Dim leavesDebited As Double = 0
                                ' All recalculation in this block targets the current row, which
                                ' is the edited row or one that received the copied value.
                                rw = rowindex
                                LWPDays = 0
                                For colindex = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                                    If blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, colindex).Text = "LW" Then
                                        LWPDays = Math.Abs(VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, colindex).Text))
                                    End If
                                    totattend = totattend + VB.IIf(VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, colindex).Text) < 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, colindex).Text) * -1, VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, colindex).Text))
                                Next
                                totattend = totattend - LWPDays
                                totattend = totattend + VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, intAttPaidHoliday).Value)
                                totattend = totattend + VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 8).Value)
                                totattend = totattend + VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, intAttLayOff).Text)
                                ' Here column 7 is kept as it is and column 5 is derived from what
                                ' remains, the reverse of the Case 5 branch.
                                leaveallowe = VB.IIf((VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 4).Value) - totattend) <= 0, 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 4).Value) - totattend)
                                leavesDebited = VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 7).Text)
                                ' Floored at 0 as in the other cases; column 7 is counted in the total below so
                                ' an excess over the remaining days still warns.
                                sprAttaindenceReg_Sheet1.Cells(rw, 5).Value = VB.IIf(leaveallowe - leavesDebited <= 0, 0, leaveallowe - leavesDebited)
                                ' The check total is attendance plus column 5 plus column 7. For
                                ' example, 30 days with attendance 28 and 5 in column 7 floors
                                ' column 5 at 0 and gives 33, which exceeds 30 and triggers the
                                ' warning.
                                leavecreditvar = totattend + VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 5).Value) + leavesDebited
                                'paiddays
                                PaidLeaveOnDailyWagesPosition = VB.Split(sprAttaindenceReg_Sheet1.Cells(rw, 3).Text, ",")
                                If UCase(PaidLeaveOnDailyWagesPosition(7)) = "ON DAILYWAGES" Then
                                    sprAttaindenceReg_Sheet1.Cells(rw, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 7).Text) + VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 8).Text)
                                Else
                                    sprAttaindenceReg_Sheet1.Cells(rw, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 7).Text)
                                End If
                                If leavecreditvar > VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 4).Value) Then
                                    ' Exit Sub ends the whole loop here, so later rows are neither
                                    ' copied to nor recomputed, and the flag lowering after the
                                    ' loop is not reached.
                                    MsgBox("Total of Actual Working Days , Holidays , Paid Days,Lay Off should match with No. of days in a month.", MsgBoxStyle.Information) : Exit Sub
                                Else
                                    ' Otherwise, a paid-leave figure above the days in column 4
                                    ' zeroes the paid-leave column and columns 7 and 8 for that
                                    ' row, and the loop goes on.
                                    If VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, intPaidLeaveColumn).Text) > VB.Val(sprAttaindenceReg_Sheet1.Cells(rw, 4).Text) Then
                                        MsgBox("No. of Leaves Excceeding the Total Working Days of the Month.", MsgBoxStyle.Information)
                                        sprAttaindenceReg_Sheet1.Cells(rw, intPaidLeaveColumn).Text = 0 : sprAttaindenceReg_Sheet1.Cells(rw, 7).Text = 0 : sprAttaindenceReg_Sheet1.Cells(rw, 8).Text = 0
                                    End If
                                End If
                                blnPaidHolidayEdited = False
                            End If
                        End If
                    Next rowindex
                    blnPaidHolidayEdited = False
                    Exit Sub
                ' Columns 7 and 8 need no validation of their own and fall through to PaidDays.
                Case 7, 8
                Case Else
                    GoTo OtherColumns
            End Select
        End If

' PaidDays is reached either by falling through from the leave checks and columns 7 and 8 or by
' GoTo after a rejected leave entry. It recomputes only the edited row.
PaidDays:
        'Paid days
        For colindex = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
            If blnPaidLeaveCustomizationLWCOALOD = True And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, colindex).Text = "LW" Then
                LWPDays = Math.Abs(VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text))
            End If
            TotalAttendance = TotalAttendance + VB.IIf(VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text) < 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text) * -1, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, colindex).Text))
        Next
        ' Removing LW days here lowers the attendance used for LeavesAllowOnDailyWages. The auto
        ' calculation below subtracts LWPDays again, which cancels this removal, so there each LW
        ' day lowers column 7 like any other leave.
        TotalAttendance = TotalAttendance - LWPDays
        TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttPaidHoliday).Value)
        TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Value)
        TotalAttendance = TotalAttendance + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff).Value)
        LeavesAllowOnDailyWages = VB.IIf((VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - TotalAttendance) <= 0, 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - TotalAttendance)

        If TPFormMain.blnElClAutoCalculation = True Then
            ' Auto calculation derives column 7 as days less column 5 less attendance, floored at
            ' 0 after LW days are also taken off. For example, 30 − 20 − 5 = 5,
            ' and 1 LW day leaves 4.
            balanceLeaves = VB.IIf((VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Text) - VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) - TotalAttendance - LWPDays) <= 0, 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Text) - VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) - TotalAttendance - LWPDays)
        Else
            balanceLeaves = VB.IIf((VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) - TotalAttendance) <= 0, 0, VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) - TotalAttendance - LWPDays)
        End If
        If TPFormMain.blnElClAutoCalculation = True Then
            sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text = balanceLeaves
        Else
            ' Without auto calculation, column 7 is taken as entered and column 5 becomes whatever
            ' the allowance leaves, floored at 0. For example, an allowance of 24 and 4 in column
            ' 7 set column 5 to 20.
            balanceLeaves = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
            sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text = VB.IIf((LeavesAllowOnDailyWages - balanceLeaves) <= 0, 0, LeavesAllowOnDailyWages - balanceLeaves)
        End If
        'paiddays
        PaidLeaveOnDailyWagesPosition = VB.Split(sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Text, ",")
        ' The paid-leave column is rebuilt from the final column 7 (plus column 8 for daily
        ' wages), so it reflects any auto-calculated balance.
        If UCase(PaidLeaveOnDailyWagesPosition(7)) = "ON DAILYWAGES" Then
            sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) + VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text)
        Else
            sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
        End If

        ' A paid-leave figure above the days in column 4 clears the paid-leave column and columns
        ' 7 and 8 together, so the three stay consistent.
        If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text) > VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Text) Then
            MsgBox("No. of Leaves Excceeding the Total Working Days of the Month.", MsgBoxStyle.Information)
            sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = 0 : sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text = 0 : sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text = 0 : Exit Sub
        End If
        Exit Sub

' OtherColumns handles edits to columns not caught above. Only the paid lay-off column and the
' encashment columns are checked; all others pass unchanged.
OtherColumns:
        Select Case e.Column()
            ' The column after lay-off must not exceed the lay-off column itself; for example, 3
            ' against 2 is reset to 0.
            Case intAttLayOff + 1
                If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff + 1).Value) > VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff).Value) Then
                    MsgBox("Paid Lay Off can not be greater than Actual Lay Off.", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff + 1).Text = 0 : Exit Sub
                End If
            ' Encashment columns run from the one after intAttLeaveEncashmentColumn to the last
            ' column of the sheet. Header row 1 again gives the leave code.
            Case Is > intAttArearsColumn
                If e.Column >= intAttLeaveEncashmentColumn + 1 And e.Column <= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                    'Validation of Leaves Encashment
                    If blnUseEmployeeWiseLeaveStructure = True Then
                        ' With employee-wise structures, an encashable leave needs a structure
                        ' with EncashFlag = 1 effective by the selected year. This lookup uses
                        ' cboFinancialYear.Text directly rather than FYText, and the message names
                        ' the row by its column 1 text.
                        If dsLeaveSchema.Tables(0).Select("EmployeeID=" & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text).ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "' And PaidLeave='" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & "' And EncashFlag = 1").Length = 0 Then
                            MsgBox(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, e.Column).Text & " is not encashable for " & sprAttaindenceReg_Sheet1.Cells(e.Row, 1).Text & ".", MsgBoxStyle.Information)
                            sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text = 0 : Exit Sub
                        End If
                    End If
                    ' The cell's Tag holds the number of leaves that may be encashed, and an entry
                    ' above it is cleared with ResetText rather than set to 0. This check also
                    ' runs when structures are category-based.
                    If VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Text) > VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Tag) Then
                        MsgBox("No. of leaves to encashed are greater than available Balance." & "You can encash " & VB.Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Tag).ToString & " no. of leaves", MsgBoxStyle.Information) : sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).ResetText()
                    End If
                End If
        End Select
ExitPart:
        Exit Sub
ErrPart:

        ' Any runtime error in the handler ends up here: it is logged with a fixed location label,
        ' and Resume ExitPart leaves the sub. Cell changes made before the error remain in place.
        Call Errors.LogError(Err.Description, "frmDeductorWiseEmployeePaymentstructire - sprAttaindenceReg_Editchange", True)
        Resume ExitPart

    End Sub
End Class
