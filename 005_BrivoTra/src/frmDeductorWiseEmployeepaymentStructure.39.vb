' Keeps each row of the attendance grid sprAttaindenceReg_Sheet1 consistent as its cells are
' edited, and sends one checkbox click on to the arrears pay-scale handler. Each recalculation
' first builds a row total from the leave columns (intPaidLeavesbalanceColumn to
' intPaidLeaveColumn - 1, taken as absolute values), the intAttPaidHoliday column, column 8 and
' the intAttLayOff column, and subtracts that total from the day count in column 4. Columns 5 and
' 7 then share what remains, so editing one rewrites the other, and intPaidLeaveColumn is refilled
' from column 7. Form-level flags decide whether any work happens: blnImportAttendanceTemplate or
' blnLoadAttendanceDetails, depending on whether butImportAttendanceTemplate is visible, and
' blnPaidHolidayEdited for the holiday and lay-off columns. When blnElClAutoCalculation is set,
' columns 9 to intPaidLeavesbalanceColumn - 1 are refreshed through FindBalanceLeaves.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports TaxProCommon
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports RestSharp
Imports Newtonsoft.Json
Imports Microsoft.Office.Interop
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only edits to columns 5, 7, intAttLayOff and intAttPaidHoliday do any work; other columns
    ''' fall through the Select Case. Each branch rewrites the row cell by cell, so values read
    ''' later in a branch already include the writes made earlier in it.
    ''' </summary>
    Private Sub sprAttaindenceReg_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAttaindenceReg_Sheet1.CellChanged
        ' While the import button is shown, recalculation runs only when
        ' blnImportAttendanceTemplate is True; otherwise it is skipped whenever
        ' blnLoadAttendanceDetails is True.
        If butImportAttendanceTemplate.Visible = True Then
            If blnImportAttendanceTemplate = False Then Exit Sub
        Else
            If blnLoadAttendanceDetails = True Then Exit Sub
        End If
        Dim lngcnt As Integer
        Dim dblTotalLeaves, dblworkdays, dblbalndays, dbllw As Double
        dblTotalLeaves = 0
        dbllw = 0
        Select Case e.Column
            Case 5

                ' A negative value in column 5 leaves the row untouched, while zero still triggers
                ' a full recalculation.
                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 0 Then
                    dbllw = 0
                    ' Leave cells are summed as absolute values, so -2 and 2 both add two days.
                    ' When blnPaidLeaveCustomizationLWCOALOD is set, the absolute value of the
                    ' "LW" column is kept in dbllw and taken back out after the loop, so LW is
                    ' left out of the total.
                    For lngcnt = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        If blnPaidLeaveCustomizationLWCOALOD And sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "LW" Then
                            dbllw = Math.Abs(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text))
                        End If
                        dblTotalLeaves = dblTotalLeaves + IIf(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text) < 0, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text) * -1, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text))
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "EL" Then
                            Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text)
                        End If
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "CL" Then
                            Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text)
                        End If
                    Next
                    dblTotalLeaves = dblTotalLeaves - dbllw
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttPaidHoliday).Value)
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Value)
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff).Value)
                    ' Example: column 4 = 30, two leave cells holding 1 and -1, paid holiday 1,
                    ' column 8 and lay-off 0 give a total of 3, so 27 days remain. Entering 20 in
                    ' column 5 then writes 7 into column 7. Any result below zero is stored as 0.
                    dblworkdays = IIf(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - dblTotalLeaves <= 0, 0, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - dblTotalLeaves)
                    sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text = IIf(dblworkdays - Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) <= 0, 0, dblworkdays - Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text))
                    Dim strSplitemp, employeecode As Object
                    ' Column 3 holds a comma-separated list, and its eighth field (index 7) is
                    ' upper-cased and compared with "ON DAILYWAGES". A value with fewer than eight
                    ' fields makes this index raise an exception.
                    strSplitemp = Split(Me.sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Text, ",")
                    ' For that group, intPaidLeaveColumn receives column 7 plus column 8; for
                    ' every other row it receives column 7 alone.
                    If UCase(strSplitemp(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text)
                    Else
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
                    End If
                    ' The refresh rewrites every column from 9 to intPaidLeavesbalanceColumn - 1.
                    ' FindBalanceLeaves receives the column 0 and column 2 text, whether the
                    ' header tag is 1, the header text and the cell position. When column 2 is
                    ' blank, the cell is set to 0 instead.
                    If blnElClAutoCalculation = True Then
                        For lngcnt = 9 To intPaidLeavesbalanceColumn - 1
                            If Trim(sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text) <> "" Then
                                Me.sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text = FindBalanceLeaves(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text, sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text, IIf(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Tag = 1, True, False), sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text, e.Row, lngcnt)
                            Else
                                sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text = 0
                            End If
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "EL" Then
                                ' After the lookup, a column 5 value of 20 or more adds 1 to the
                                ' EL cell and 0.5 to the CL cell. For example, a looked-up 4
                                ' becomes 5 under EL, or 4.5 under CL.
                                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value) + 1
                            End If
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "CL" Then
                                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value) + 0.5
                            End If
                        Next
                    End If
                End If
            ' This branch mirrors the column 5 branch: the same total is built, and column 5 is
            ' rewritten as column 4 minus the total minus the new column 7, clamped at 0. Example:
            ' 30 days, a total of 3 and column 7 set to 10 give 17 in column 5.
            Case 7
                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 0 Then
                    dbllw = 0
                    Dim paidDay, workDay, PaidLeave As Double
                    For lngcnt = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        If blnPaidLeaveCustomizationLWCOALOD And Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "LW" Then
                            dbllw = Math.Abs(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text))
                        End If
                        dblTotalLeaves = dblTotalLeaves + IIf(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text) < 0, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text) * -1, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text))
                    Next
                    dblTotalLeaves = dblTotalLeaves - dbllw
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttPaidHoliday).Value)
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Value)
                    dblTotalLeaves = dblTotalLeaves + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intAttLayOff).Value)
                    dblworkdays = IIf(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) - dblTotalLeaves <= 0, 0, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) - dblTotalLeaves)
                    dblbalndays = IIf(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - dblTotalLeaves <= 0, 0, Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value) - dblTotalLeaves)
                    workDay = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
                    paidDay = dblbalndays
                    sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text = IIf(paidDay - workDay <= 0, 0, paidDay - workDay)
                    Dim strSplitemp, employeecode As Object
                    strSplitemp = Split(Me.sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Text, ",")
                    If UCase(strSplitemp(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text) + Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text)
                    Else
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text)
                    End If
                    ' If intPaidLeaveColumn ends up above the column 4 day count, it is reset to 0
                    ' together with columns 7 and 8, with no message in this branch. Example: a
                    ' daily-wage row with column 7 = 25 and column 8 = 10 against 30 days gives
                    ' 35, so all three cells become 0.
                    If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text) > Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Text) Then
                        sprAttaindenceReg_Sheet1.Cells(e.Row, intPaidLeaveColumn).Text = 0
                        sprAttaindenceReg_Sheet1.Cells(e.Row, 7).Text = 0
                        sprAttaindenceReg_Sheet1.Cells(e.Row, 8).Text = 0
                    End If
                    ' This is the same balance refresh as in the column 5 branch. The 20-day
                    ' threshold is tested against the column 5 value that was just written.
                    If blnElClAutoCalculation = True Then
                        For lngcnt = 9 To intPaidLeavesbalanceColumn - 1
                            If Trim(sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text) <> "" Then
                                Me.sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text = FindBalanceLeaves(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text, sprAttaindenceReg_Sheet1.Cells(e.Row, 2).Text, IIf(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Tag = 1, True, False), sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text, e.Row, lngcnt)
                            Else
                                sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text = 0
                            End If
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "EL" Then
                                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value) + 1
                            End If
                            If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "CL" Then
                                If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 5).Text) >= 20 Then sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Value) + 0.5
                            End If
                        Next
                    End If
                End If
            ' intAttLayOff and intAttPaidHoliday are fields, so this Case is matched at run time.
            ' The branch runs only after blnPaidHolidayEdited has been set, and it clears that
            ' flag when it finishes.
            Case intAttLayOff, intAttPaidHoliday
                If blnPaidHolidayEdited = True Then
                    Dim celRow As Integer = e.Row
                    Dim dbtotalleave, dbmonthdays, dbwork, dblatt, dblValuePrevious, dblValueNow As Double
                    dbtotalleave = 0
                    dbmonthdays = 0
                    dbwork = 0
                    dblatt = 0
                    dbllw = 0
                    For lngcnt = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        If blnPaidLeaveCustomizationLWCOALOD And Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, lngcnt).Text = "LW" Then
                            dbllw = Math.Abs(Val(sprAttaindenceReg_Sheet1.Cells(e.Row, lngcnt).Text))
                        End If
                        dbtotalleave = dbtotalleave + IIf(Val(sprAttaindenceReg_Sheet1.Cells(celRow, lngcnt).Text) < 0, Val(sprAttaindenceReg_Sheet1.Cells(celRow, lngcnt).Text) * -1, Val(sprAttaindenceReg_Sheet1.Cells(celRow, lngcnt).Text))
                    Next
                    dbtotalleave = dbtotalleave - dbllw
                    dbtotalleave = dbtotalleave + Val(sprAttaindenceReg_Sheet1.Cells(celRow, intAttPaidHoliday).Value)
                    dbtotalleave = dbtotalleave + Val(sprAttaindenceReg_Sheet1.Cells(celRow, 8).Value)
                    dbtotalleave = dbtotalleave + Val(sprAttaindenceReg_Sheet1.Cells(celRow, intAttLayOff).Text)
                    ' dbmonthdays is the day count left after leaves, holidays, column 8 and
                    ' lay-off. Column 7 keeps its existing value, and column 5 takes whatever
                    ' remains of dbmonthdays.
                    dbmonthdays = IIf(Val(sprAttaindenceReg_Sheet1.Cells(celRow, 4).Value) - dbtotalleave <= 0, 0, Val(sprAttaindenceReg_Sheet1.Cells(celRow, 4).Value) - dbtotalleave)
                    dblValuePrevious = Val(sprAttaindenceReg_Sheet1.Cells(celRow, 7).Text)
                    ' As in the other cases, this result is clamped at zero; column 7 is counted in
                    ' the total below so an excess over the remaining days still warns.
                    sprAttaindenceReg_Sheet1.Cells(celRow, 5).Value = IIf(dbmonthdays - dblValuePrevious <= 0, 0, dbmonthdays - dblValuePrevious)
                    ' Example: 30 days, a total of 5 and column 7 = 28 leave column 5 at 0 and
                    ' make dblValueNow 33, which is over 30, so the warning shows. With column 7 =
                    ' 20, column 5 becomes 5 and the sum is exactly 30, which passes.
                    dblValueNow = dbtotalleave + Val(sprAttaindenceReg_Sheet1.Cells(celRow, 5).Value) + dblValuePrevious
                    Dim strSplitemp, employeecode As Object
                    ' The daily-wage test here matches the other branches and needs at least eight
                    ' comma-separated fields in column 3.
                    strSplitemp = Split(Me.sprAttaindenceReg_Sheet1.Cells(celRow, 3).Text, ",")
                    ' intPaidLeaveColumn is written before the checks below, so it is already
                    ' updated even when the warning ends the handler.
                    If UCase(strSplitemp(7)) = "ON DAILYWAGES" Then
                        sprAttaindenceReg_Sheet1.Cells(celRow, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(celRow, 7).Text) + Val(sprAttaindenceReg_Sheet1.Cells(celRow, 8).Text)
                    Else
                        sprAttaindenceReg_Sheet1.Cells(celRow, intPaidLeaveColumn).Text = Val(sprAttaindenceReg_Sheet1.Cells(celRow, 7).Text)
                    End If
                    ' Exit Sub here skips the reset of blnPaidHolidayEdited at the end, so the
                    ' flag stays True for the next change in these columns.
                    If dblValueNow > Val(sprAttaindenceReg_Sheet1.Cells(celRow, 4).Value) Then
                        MsgBox("Total of Actual Working Days , Holidays , Paid Days,Lay Off should match with No. of days in a month.", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Unlike the column 7 branch, this reset shows a message before
                    ' intPaidLeaveColumn and columns 7 and 8 are zeroed.
                    If Val(sprAttaindenceReg_Sheet1.Cells(celRow, intPaidLeaveColumn).Text) > Val(sprAttaindenceReg_Sheet1.Cells(celRow, 4).Text) Then
                        MsgBox("No. of Leaves Excceeding the Total Working Days of the Month.", MsgBoxStyle.Information)
                        sprAttaindenceReg_Sheet1.Cells(celRow, intPaidLeaveColumn).Text = 0
                        sprAttaindenceReg_Sheet1.Cells(celRow, 7).Text = 0
                        sprAttaindenceReg_Sheet1.Cells(celRow, 8).Text = 0
                    End If
                    blnPaidHolidayEdited = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clicking chkCalculateFisedDaysArrears runs cboArrearsPayScale_SelectedIndexChanged, so both
    ''' controls share one code path. The checkbox is passed on as the sender.
    ''' </summary>
    Private Sub chkCalculateFisedDaysArrears2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalculateFisedDaysArrears.Click
        cboArrearsPayScale_SelectedIndexChanged(sender, e)
    End Sub

End Class
