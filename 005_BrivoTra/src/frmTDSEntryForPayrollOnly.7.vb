' Handles menu actions and a checkbox on the payroll TDS entry form. The actions delete employee
' TDS computations or a single monthly adjustment, print the active grid, recompute estimated tax
' for employees from the pay-scale data, and split cess-inclusive monthly TDS back into tax and
' cess. The delete and print actions branch on the name of the active control, so what gets
' deleted or printed depends on which grid has focus. Database work goes through the shared fields
' StrSql and sqlCmdTPForms on cnTpForms, and the handlers that use them reset both to Nothing in
' their Finally blocks. The recompute routine sets intUpdatedRow before each call to
' btnSave_Click, so the save acts on the row just recalculated.
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On the employee sheet, every row selected in column 1 loses its computation and adjustment
    ''' records for the chosen year and is then removed from the grid. On the adjustment grid, only
    ''' the active month is deleted. The year key is the first four characters of cboFinancialYear,
    ''' so "2023-2024" becomes "2023".
    ''' </summary>
    Private Sub mnuDeleteRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRows.Click
        Dim intRowPosition As Integer
        Dim intDeletedCount As Integer 'Stores how many rows deleted
        Dim lstDeletedRows As New List(Of Integer) 'Stores the deleted rows, bottom row first
        Try
            Me.Cursor = Cursors.WaitCursor
            Select Case Me.ActiveControl.Name
                Case "sprEmployeeTDSSheet"
                    intRowPosition = sprEmployeeTDSSheet_Sheet1.ActiveRowIndex

                    ' An ActiveRowIndex of -1 means there is no active row, so the method returns
                    ' before the prompt. The Finally block still restores the cursor.
                    If intRowPosition = -1 Then Exit Sub
                    If MsgBox("This will delete the TDS Computation for selected employee(s)." & vbNewLine & "There is a possibility of getting mismatch in Payment & TDS Certificates." & vbNewLine & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' Every row is checked from the bottom up, so the deleted rows are listed
                    ' bottom row first.
                    For intRowPosition = sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount - 1 To 0 Step -1
                        ' Only the selection state of column 1 is checked, so a row selected only
                        ' in other columns is kept.
                        If sprEmployeeTDSSheet_Sheet1.IsSelected(intRowPosition, 1) = True Then
                            ' The deductor number is concatenated into the SQL text, while the
                            ' year and the employee ID from column 0 are passed as parameters.
                            StrSql = "Delete From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY=@FY And EmployeeID=@EmployeeID"
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intRowPosition, 0).Text.ToString)
                            sqlCmdTPForms.ExecuteNonQuery()
                            StrSql = Nothing
                            sqlCmdTPForms = Nothing

                            ' The employee's adjustment rows for the same year are removed as
                            ' well, so no monthly adjustments stay behind without a computation.
                            StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And FY=@FY"

                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intRowPosition, 0).Text.ToString)
                            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                            sqlCmdTPForms.ExecuteNonQuery()
                            StrSql = Nothing
                            sqlCmdTPForms = Nothing
                            intDeletedCount += 1
                            lstDeletedRows.Add(intRowPosition)
                        End If
                    Next
                    ' The rows leave the grid after the loop, so a removal cannot change which rows
                    ' read as selected, and bottom row first, so each row still to go keeps its place.
                    For Each intRowPosition In lstDeletedRows
                        sprEmployeeTDSSheet_Sheet1.RemoveRows(intRowPosition, 1)
                    Next
                Case "sprTDSAdjustment"
                    intRowPosition = sprTDSAdjustment_Sheet1.ActiveRowIndex
                    'check if for this month adjustment the Challan is already paid then can not be deleted. Change its color to tell the User
                    If sprTDSAdjustment_Sheet1.Rows(intRowPosition).BackColor = Color.AliceBlue Then
                        MsgBox("The TDS for - " & sprTDSAdjustment_Sheet1.Cells(intRowPosition, 0).Text & " has been deducted." & vbNewLine & "You can not delete it.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And  FY=@FY And MonthName=@MonthName"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    ' The employee ID comes from the active row of the employee sheet, not from
                    ' the adjustment grid. The adjustment grid is therefore taken to show that
                    ' employee's months, and the month name comes from column 0 of the adjustment
                    ' row.
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(sprEmployeeTDSSheet_Sheet1.ActiveRowIndex, 0).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@MonthName", sprTDSAdjustment_Sheet1.Cells(intRowPosition, 0).Text)
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' Only the data in columns 1 to 4 of the row is cleared. The month name in
                    ' column 0 stays, so the row keeps its place for a new entry.
                    sprTDSAdjustment_Sheet1.ClearRange(intRowPosition, 1, 1, 4, True)
            End Select
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRows_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prints whichever of the two grids has focus, with a title and today's date in dd/MM/yyyy.
    ''' With any other control active, nothing is printed.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click
        Select Case Me.ActiveControl.Name
            Case "sprEmployeeTDSSheet"
                PrintSpreadSheet(sprEmployeeTDSSheet, "TDS Computation Details", Format(Today, "dd/MM/yyyy"))
            Case "sprTDSAdjustment"
                PrintSpreadSheet(sprTDSAdjustment, "TDS Adjustment For F.Y." & cboFinancialYear.Text, Format(Today, "dd/MM/yyyy"))
        End Select
    End Sub

    ''' <summary>
    ''' For each employee row that has a pay-scale record, this recomputes estimated tax into column
    ''' 5. It uses the regime flag in column 4, the date in column 8 for the age check, and the text
    ''' in column 9. When column 3 is blank, it fills the month count from the joining date and
    ''' saves the row. Rows that already have a month count get the new tax in the grid but are not
    ''' saved here.
    ''' </summary>
    Private Sub UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem.Click
        Dim blnGetSCTaxCalculationApplicable As Boolean 'this is to determine is the employee is senior citizen for TDS calculation of SC
        Dim blnSCTaxCalculationApplicable As Boolean 'this is to determine is the employee is senior citizen for TDS calculation of SC
        Dim dtDateOfJoining As Date 'this is to decide how many months TDS in case of joining during the F.Y.  
        Dim dtFinancialYearStartDate As Date 'this is to decide how many months TDS in case of joining during the F.Y.
        Dim intTDSCalculationMethod As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            If MsgBox("This will recalculate the Estimated Tax as per the Pay scale,investments & deductions define for employee(s) & it will not recalculate for those Y-to-D or Gross Computation is applicable.Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            ' The start date passed to CheckSeniorCitizen is built from the first four characters
            ' of the year, for example "01/04/2023" for 2023-2024.
            dtFinancialYearStartDate = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            intTDSCalculationMethod = 0
            For intRowCount As Integer = 0 To sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount - 1
                If sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 4).Value = True Then
                    intTDSCalculationMethod = 1 'u/s 115BAC
                Else
                    intTDSCalculationMethod = 0 'normal applicable
                End If
                ' Both flags are reset on every row so that one employee's result cannot carry
                ' over to the next when column 8 holds no valid date.
                blnGetSCTaxCalculationApplicable = False
                blnSCTaxCalculationApplicable = False
                If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 8).Text) Then blnGetSCTaxCalculationApplicable = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 8).Text), dtFinancialYearStartDate, blnSCTaxCalculationApplicable)
                ' The DataTable filter compares EmployeeId with the column 0 text unquoted. The
                ' first matching pay-scale row is passed to the tax calculation.
                If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 0).Text & "").Length > 0 Then
                    If intTDSCalculationMethod = 1 Then
                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 5).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 0).Text & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 9).Text, blnGetSCTaxCalculationApplicable, intRowCount, blnSCTaxCalculationApplicable)
                    Else
                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 5).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 0).Text & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 9).Text, blnGetSCTaxCalculationApplicable, intRowCount, blnSCTaxCalculationApplicable)
                    End If

                    If Trim(sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text) = "" Then 'if it is a new appointment or first time in the year for salary payment
                        If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 13).Text) Then 'if date of joining is there
                            dtDateOfJoining = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 13).Text)
                            ' The year is compared with the first year of the range. For example,
                            ' joining in 2021 with 2023-2024 gives 12 months, and joining in 2025
                            ' gives 0.
                            If Microsoft.VisualBasic.Year(dtDateOfJoining) < Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then 'this is less than beginning of the F.Y.
                                sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 12
                            ElseIf Microsoft.VisualBasic.Year(dtDateOfJoining) > Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then 'this is beyond the end of the F.Y.
                                sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 0
                            Else
                                If strMonthStart = "MAR" Then 'when financial year starts in the month of March 
                                    If Microsoft.VisualBasic.Month(dtDateOfJoining) >= 3 And Microsoft.VisualBasic.Month(dtDateOfJoining) <= 12 Then 'March to Dec of the previous year
                                        ' For months 3 to 12 this works out to 15 minus the month,
                                        ' so joining in March gives 12 and joining in December
                                        ' gives 3.
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 13 - (Microsoft.VisualBasic.Month(dtDateOfJoining) - 2)
                                    ElseIf Microsoft.VisualBasic.Month(dtDateOfJoining) >= 1 And Microsoft.VisualBasic.Month(dtDateOfJoining) <= 2 And Microsoft.VisualBasic.Year(dtDateOfJoining) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then    'Jan & Feb in the current year
                                        ' January and February of the second year give 3 minus the
                                        ' month: January gives 2 and February gives 1.
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 13 - (Microsoft.VisualBasic.Month(dtDateOfJoining) + 10)
                                    Else 'not included
                                        ' A January or February date in the first calendar year
                                        ' comes before the year starts, so the full 12 months
                                        ' apply.
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 12
                                    End If
                                Else 'when financial year starts in the month of April  
                                    If Microsoft.VisualBasic.Month(dtDateOfJoining) >= 4 And Microsoft.VisualBasic.Month(dtDateOfJoining) <= 12 Then 'April  to Dec of the previous year
                                        ' For months 4 to 12 this works out to 16 minus the month,
                                        ' so April gives 12 and October gives 6.
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 13 - (Microsoft.VisualBasic.Month(dtDateOfJoining) - 3)
                                    ElseIf Microsoft.VisualBasic.Month(dtDateOfJoining) >= 1 And Microsoft.VisualBasic.Month(dtDateOfJoining) <= 3 And Microsoft.VisualBasic.Year(dtDateOfJoining) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then   'Jan,Feb,March in the current year
                                        ' January to March of the second year give 4 minus the
                                        ' month, so January gives 3 and March gives 1.
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 13 - (Microsoft.VisualBasic.Month(dtDateOfJoining) + 9)
                                    Else 'not included
                                        sprEmployeeTDSSheet_Sheet1.Cells(intRowCount, 3).Text = 12
                                    End If
                                End If
                            End If
                        End If
                        ' btnSave_Click reads intUpdatedRow to know which row to save, so it must
                        ' be set before each call.
                        intUpdatedRow = intRowCount
                        btnSave_Click(sender, e)
                    End If
                End If
            Next intRowCount
            ' Cleared once, after the last row has been processed and saved.
            EmpForThoseTaxComputedFromPayScale.Clear()
        Catch ex As Exception
            LogError(ex.Message, "UpdateTaxAsPerThePayScaleInvestmentAndDeductionsDefineToolStripMenuItem_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if one is still open after the saves made in the loop.
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only checking the box does anything. Each unlocked adjustment row's column 1 is treated as
    ''' tax including cess and split into tax and cess, and its total is rebuilt. The four footer
    ''' totals are then summed again over all rows.
    ''' </summary>
    Private Sub chkTDSContainingEC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTDSContainingEC.CheckedChanged
        If chkTDSContainingEC.Checked = True Then
            txtTotalTDS.Text = 0
            txtTotalSc.Text = 0
            txtTotalEC.Text = 0
            txtTotalMonthlyTDS.Text = 0

            For intRowCount As Integer = 0 To sprTDSAdjustment_Sheet1.NonEmptyRowCount - 1
                ' The changed flag is set for every row visited, including locked ones.
                blnTDSAdjustmentChanged = True
                'when it is locked formula will not be working. So dont disturb the cell
                If sprTDSAdjustment_Sheet1.Rows(intRowCount).Locked = False Then
                    Dim dblTotalTDS As Double = Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text)
                    'as this is inclusive of cess so make it exclusive of cess & again it to find out cess again
                    If cboFinancialYear.Text >= "2018-2019" Then
                        sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text = Round(dblTotalTDS * 100 / 104, 0)
                        sprTDSAdjustment_Sheet1.Cells(intRowCount, 3).Text = Round((Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 2).Text)) * 0.04, 0)
                    Else
                        sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text = Round(dblTotalTDS * 100 / 103, 0)
                        sprTDSAdjustment_Sheet1.Cells(intRowCount, 3).Text = Round((Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 2).Text)) * 0.03, 0)
                    End If
                    sprTDSAdjustment_Sheet1.Cells(intRowCount, 4).Text = Round(Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 2).Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 3).Text), 0)
                End If
                ' Locked rows are still added with their existing values. The totals start from
                ' the 0 set above, and CDbl reads back the running sum each time.
                txtTotalTDS.Text = CDbl(txtTotalTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 1).Text)
                txtTotalSc.Text = CDbl(txtTotalSc.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 2).Text)
                txtTotalEC.Text = CDbl(txtTotalEC.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 3).Text)
                txtTotalMonthlyTDS.Text = CDbl(txtTotalMonthlyTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intRowCount, 4).Text)
            Next intRowCount
        End If
    End Sub

End Class
