' Validates edits and keys in the employee TDS grid, prints or deletes from whichever of three
' grids has focus, and reloads data when the financial year, branch or class changes. An edit
' records the lowest changed row in intUpdatedRow, and each combo handler checks that value to
' offer btnSaveTDSDetails_Click before it calls LoadEmployeeAndTheirTDSDetails. The financial-year
' handler fills the form's datasets and sets strMonthStart and the year start and end dates; the
' edit handler later reads strMonthStart to cap the months in column 3. Deleting employee rows
' removes their computation and adjustment records from the database and then the grid rows.
Imports FarPoint.Win.Spread
Imports Microsoft.Office.Interop
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caps the estimated month count in column 3 using the date in column 28 and the selected
    ''' range, such as "2020-2021". A value above the cap shows a message and clears the cell. A
    ''' blank cell reads as 0 through Val, so it always passes.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeTDSSheet.EditChange
        Dim strDOB As String
        Dim intEstimatedMonth As Integer

        If e.Column = 3 Then
            ' When column 28 does not hold a date, no check is made, but the row is still marked
            ' changed below.
            If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 28).Text) = True Then
                strDOB = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 28).Text)
                ' A year before the start year, which is the first four characters of the combo
                ' text, allows the full 12 months.
                If Year(CDate(strDOB)) < Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) Then
                    intEstimatedMonth = 12
                    If Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text) > intEstimatedMonth Then
                        MsgBox("Invalid Estimated TDS No. of Months.", MsgBoxStyle.Information)
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).ResetText()
                    End If
                Else
                    ' A year after the end year, which is the last four characters, skips the
                    ' check of column 3 entirely.
                    If Year(CDate(strDOB)) > Val(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                        intEstimatedMonth = False
                    Else
                        If strMonthStart = "MAR" Then
                            If Month(CDate(strDOB)) >= 3 And Month(CDate(strDOB)) <= 12 Then
                                ' A March-start year counts the months from the date's month
                                ' through February. For example, March gives 13 - 1 = 12, and
                                ' December gives 13 - 10 = 3.
                                intEstimatedMonth = 13 - (Month(CDate(strDOB)) - 2)
                            ElseIf Month(CDate(strDOB)) >= 1 And Month(CDate(strDOB)) <= 2 And Year(CDate(strDOB)) = Val(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                                ' January of the end year gives 13 - 11 = 2, and February gives 1.
                                intEstimatedMonth = 13 - (Month(CDate(strDOB)) + 10)
                            Else
                                ' January or February of the start year comes before the range
                                ' opens, so all 12 months are allowed.
                                intEstimatedMonth = 12
                            End If
                        Else
                            If Month(CDate(strDOB)) >= 4 And Month(CDate(strDOB)) <= 12 Then
                                ' An April-start year counts through March. For example, April
                                ' gives 13 - 1 = 12, and December gives 13 - 9 = 4.
                                intEstimatedMonth = 13 - (Month(CDate(strDOB)) - 3)
                            ElseIf Month(CDate(strDOB)) >= 1 And Month(CDate(strDOB)) <= 3 And Year(CDate(strDOB)) = Val(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                                ' January of the end year gives 13 - 10 = 3, and March gives 1.
                                intEstimatedMonth = 13 - (Month(CDate(strDOB)) + 9)
                            Else
                                intEstimatedMonth = 12
                            End If
                        End If
                        If Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text) > intEstimatedMonth Then
                            MsgBox("Invalid Estimated TDS No. of Months.", MsgBoxStyle.Information)
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).ResetText()
                        End If
                    End If
                End If
            End If
        End If
        ' Any edit marks the row as changed. The combo handlers then offer to save before they
        ' reload. Save starts at the first changed row.
        If intUpdatedRow = -1 Or e.Row < intUpdatedRow Then intUpdatedRow = e.Row
    End Sub

    ''' <summary>
    ''' Delete or Escape clears columns 3 and 4 only when the cell is selected and unlocked and the
    ''' column 2 value is False. Enter moves the active cell one column to the right, from column 0
    ''' through column 9. The form-level intRow and intCol hold the active cell.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEmployeeTDSSheet.KeyDown
        Try
            intRow = sprEmployeeTDSSheet_Sheet1.ActiveRowIndex
            intCol = sprEmployeeTDSSheet_Sheet1.ActiveColumnIndex
            If Not intRow = -1 And Not intCol = -1 Then
                If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
                    Select Case intCol
                        Case 3, 4
                            ' A locked or unselected cell, or a ticked column 2, is refused with a
                            ' message instead of being cleared.
                            If (sprEmployeeTDSSheet_Sheet1.IsSelected(intRow, intCol) And sprEmployeeTDSSheet_Sheet1.Cells(intRow, intCol).Locked = False) And sprEmployeeTDSSheet_Sheet1.Cells(intRow, 2).Value = False Then
                                sprEmployeeTDSSheet_Sheet1.Cells(intRow, intCol).ResetText()
                            Else
                                MsgBox("If You want  to delete , Untick the Estimated TDS Option.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                    End Select
                End If
                If e.KeyCode = Keys.Enter Then
                    Select Case intCol
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                            sprEmployeeTDSSheet_Sheet1.SetActiveCell(intRow, intCol + 1)
                        Case 9
                            ' Enter in column 9 wraps to column 0 of the next row.
                            sprEmployeeTDSSheet_Sheet1.SetActiveCell(intRow + 1, 0)
                        Case Else
                    End Select
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "sprEmployeeTDSSheet_KeyDown", True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the trial and read-only status first, then prints the grid that has focus, with a
    ''' two-line header and today's date.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click

        Dim strHeader As String = ""
        'NB: User Validation
        If blnSalaryTDSModule = False And TrialVersionExpired = True Then
            MsgBox("Trail version for Salary TDS Module is expired." & vbCrLf & "Contact WelmeVex's Pvt. Ltd.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' If Authorisation is ReadOnly
        If blnReadOnly = True And blnAdminLevel = False Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The choice is made by the focused control's name. With any other control focused,
        ' nothing is printed.
        Select Case (Me.ActiveControl.Name)

            Case "sprEmployeeTDSSheet"
                ' The /fz, /fb1, /c and /n codes are Spread print-header formatting codes for font
                ' size, bold, centring and a new line.
                strHeader = "/fz""14""/fb1/c" & lblDeductorName.Text & "/n" & vbCrLf & _
                "/fz""14""/fb1/cTDS Computation Details for F.Y." & cboFinancialYear.Text

                PrintSpreadSheet(sprEmployeeTDSSheet, strHeader, Format(Today, "dd/MM/yyyy"))

            Case "sprTDSBifurcations"
                ' The detail headers take the employee label from column 0 of the employee grid's
                ' active row, because the detail grids show that row's data.
                strHeader = "/fz""14""/fb1/c" & lblDeductorName.Text & "/n" & vbCrLf & _
                "/fz""14""/fb1/cTDS Deduction of " & sprEmployeeTDSSheet_Sheet1.Cells(sprEmployeeTDSSheet_Sheet1.ActiveRowIndex, 0).Text & " for F.Y." & cboFinancialYear.Text

                PrintSpreadSheet(sprTDSBifurcations, strHeader, Format(Today, "dd/MM/yyyy"))

            Case "sprTDSAdjustment"
                strHeader = "/fz""14""/fb1/c" & lblDeductorName.Text & "/n" & vbCrLf & _
                "/fz""14""/fb1/cTDS Adjustment Details of " & sprEmployeeTDSSheet_Sheet1.Cells(sprEmployeeTDSSheet_Sheet1.ActiveRowIndex, 0).Text & " for F.Y." & cboFinancialYear.Text

                PrintSpreadSheet(sprTDSAdjustment, strHeader, Format(Today, "dd/MM/yyyy"))

        End Select
    End Sub

    ''' <summary>
    ''' Deletes from the focused grid. Employee rows are deleted in the database and removed from
    ''' the grid. A bifurcation row is only cleared on screen. An adjustment row is deleted in the
    ''' database and its value cells are cleared. The Finally block restores the cursor even after
    ''' an early Exit Sub.
    ''' </summary>
    Private Sub mnuDeleteRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRows.Click
        Dim intSelectRow As Integer
        Dim intSelectRowCount As Integer
        Try
            'NB: Global Authorisation 
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Select Case (Me.ActiveControl.Name)

                Case "sprEmployeeTDSSheet"
                    'NB: Descripency of Actual TDS Deposited and TDS Deducted
                    intSelectRow = sprEmployeeTDSSheet_Sheet1.GetSelections()(0).Row
                    intSelectRowCount = sprEmployeeTDSSheet_Sheet1.GetSelections()(0).RowCount
                    intSelectRowCount = intSelectRowCount + intSelectRow
                    If MsgBox("This will delete the TDS Computation for selected Employee(s)." & vbCrLf & "There is a possibility of getting mismatch in Payment & TDS Certificates." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' The loop reuses intSelectRow as its counter. Each pass runs both deletes in
                    ' one batch for the employee ID in column 8 and the start year.
                    For intSelectRow = intSelectRow To intSelectRowCount - 1
                        'NB: Remove Query of TDS Comp, Employee TDS Records
                        StrSql = "Delete From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY=@FY And EmployeeID=@EmployeeID"
                        StrSql = StrSql + vbCrLf + "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And FY=@FY"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intSelectRow, 8).Text.ToString)
                        sqlCmdTPForms.ExecuteNonQuery()
                        StrSql = vbNullString
                        sqlCmdTPForms = Nothing
                        ' Zeroes the entries of dblActualTDS and dblTDSDeducted at this row index,
                        ' since those arrays are indexed by grid row.
                        Array.Clear(dblActualTDS, intSelectRow, 1)
                        Array.Clear(dblTDSDeducted, intSelectRow, 1)
                    Next
                    ' The grid rows go only after every delete has run. If a delete throws, the
                    ' error is logged, records deleted so far stay deleted, and no grid rows are
                    ' removed.
                    sprEmployeeTDSSheet_Sheet1.RemoveRows(sprEmployeeTDSSheet_Sheet1.GetSelections()(0).Row, sprEmployeeTDSSheet_Sheet1.GetSelections()(0).RowCount)
                Case "sprTDSBifurcations"

                    ' An index of -1 means there is no active row, so nothing is cleared.
                    ' Otherwise only the grid cells are blanked, with no database call.
                    intSelectRow = sprTDSBifurcations_Sheet1.ActiveRowIndex
                    If intSelectRow = -1 Then
                        Exit Sub
                    Else
                        sprTDSBifurcations_Sheet1.ClearRange(intSelectRow, 0, 1, sprTDSBifurcations_Sheet1.NonEmptyColumnCount, True)
                    End If
                Case "sprTDSAdjustment"
                    intSelectRow = sprTDSAdjustment_Sheet1.ActiveRowIndex
                    ' A row painted AliceBlue counts as already deducted and cannot be deleted.
                    If sprTDSAdjustment_Sheet1.Rows(intSelectRow).BackColor = Color.AliceBlue Then
                        MsgBox("The TDS for - " & sprTDSAdjustment_Sheet1.Cells(intSelectRow, 0).Text & " has been deducted." & vbCrLf & _
                               "You can not delete it.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' The record is matched by the employee on the employee grid's active row, the
                    ' start year, and the month name in column 0 of the adjustment row.
                    StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And  FY=@FY And MonthName=@MonthName"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(sprEmployeeTDSSheet_Sheet1.ActiveRowIndex, 8).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@MonthName", sprTDSAdjustment_Sheet1.Cells(intSelectRow, 0).Text)
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' Clears columns 1 to 4 only, so the month name in column 0 stays for
                    ' re-entry.
                    sprTDSAdjustment_Sheet1.ClearRange(intSelectRow, 1, 1, 4, True)
            End Select
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRows_Click", True)
        Finally
            StrSql = vbNullString
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every per-year dataset for the chosen range, works out whether the year starts in
    ''' March or April, and then rebuilds the grid. blnDataLoading stays True for the whole load and
    ''' is reset in Finally.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The declaration tables are cleared even when the selection then turns out to be
            ' empty.
            dsEmployeeDeclaration.Tables.Clear()
            If cboFinancialYear.Text = vbNullString Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub

            ' Unsaved edits are offered for saving before the datasets are replaced.
            If intUpdatedRow <> -1 Then
                If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Call btnSaveTDSDetails_Click(sender, e)
                End If
            End If

            blnDataLoading = True

            dsOtherDeduction.Clear()

            ' A plain text comparison is enough here because both strings have the same
            ' "YYYY-YYYY" shape. Column 1 shows from "2020-2021" on.
            If StrComp(cboFinancialYear.Text, "2020-2021") >= 0 Then
                sprEmployeeTDSSheet_Sheet1.Columns.Item(1).Visible = True
            Else
                sprEmployeeTDSSheet_Sheet1.Columns.Item(1).Visible = False
            End If
            Me.Text = "TDS Computation Details : " & frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text & ""

            ' The assessment year is the start year plus one, so "2020-2021" gives "2021".
            strAssessementYear = (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) + 1).ToString
            'TDS D
            adTDSDeducted = Nothing
            dsTDSDeducted.Clear()
            ' Totals tax, surcharge and cess for each employee. Count(SalMonth) gives the number
            ' of salary months recorded. Rows with a blank month or an employee ID of 0 are left
            ' out.
            StrSql = "Select Sum(TDS) AS TDSDeducted,EmployeeID,Count(SalMonth) AS TDSDeductedMonth," & _
                     "Sum(TAX) As TAX,Sum(Surcharge) As Surcharge,Sum(EduCess) As EduCess From [Monthly Salary Details] " & _
                     "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And  SalMonth Is Not Null And SalMonth <> ''" & _
                      " And  EmployeeID Is Not Null And EmployeeID <> 0 " & _
                      " Group By EmployeeID "

            CheckDatabaseConnection()
            adTDSDeducted = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adTDSDeducted.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adTDSDeducted.Fill(dsTDSDeducted, "TDSDeducted")

            'PAY SCALE
            adPAYScale = Nothing
            dsPAYScale.Clear()
            ' For each employee, takes the rows of the latest AY not after the start year. The
            ' query adds a constant SurchargeApplicable column of 0 and orders by employee, then
            ' MonthNo descending.
            StrSql = " Select * ,SurchargeApplicable = 0 From [Deductor Salray Detail] A  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.AY=(Select Max(AY) From  [Deductor Salray Detail] " & _
                      "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=A.EmployeeID And AY<=@FY) Order By EmployeeID,MonthNo DESC"
            CheckDatabaseConnection()
            adPAYScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adPAYScale.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adPAYScale.Fill(dsPAYScale, "EmployeesPayScale")

            'Salary Structrue
            adSalaryStructure = Nothing
            dsSalaryStructure.Clear()
            ' Takes the structure of the latest financial year not after the start year and
            ' left-joins the exempt details with the same name and year. It leaves out flexible
            ' benefits, rows flagged DonotInCludeInTaxComputation, and blank names.
            StrSql = " Select A.*,B.* From [Deductor Salary Structure] A  " & _
                    "LEFT JOIN  (Select ExemptStatus,ExemptIncomeName,ExemptIncomePercentage,ExemptIncome,FY " & _
                      " From [Salary Exempt Details] " & _
                      " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " ) B " & _
                      " On A.SalaryDetails=B.ExemptIncomeName And A.FinancialYear=B.FY" & _
                      " Where  A. AssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " " & _
                      " And A.FinancialYear = (Select Max(FinancialYear) From  [Deductor Salary Structure]" & _
                      " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And FinancialYear<=@FY)" & _
                      " And  Upper(A.SalaryDetails)<>'FLEXIBLE BENEFITS' And A.DonotInCludeInTaxComputation Is Null And A.SalaryDetails Is Not Null And A.SalaryDetails <> '' "

            CheckDatabaseConnection()
            adSalaryStructure = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adSalaryStructure.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adSalaryStructure.Fill(dsSalaryStructure, "SalaryStructure")


            StrSql = "Select StartingYear From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.CommandTimeout = 0
            ' A null or missing StartingYear becomes "" and falls to the April branch. When a
            ' value exists, ExecuteScalar is run twice.
            If UCase((IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar()) = True, "", sqlCmdTPForms.ExecuteScalar()))) = "MAR" Then
                strMonthStart = "MAR"
                ' The 28 February date only fixes the year and month. DaysInMonth then moves it to
                ' the last day, so an end year of 2024 gives 29/02/2024.
                dtYearEndDate = DateValue("28/02/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) & "")
                dtYearEndDate = DateValue(Date.DaysInMonth(Year(dtYearEndDate), Month(dtYearEndDate)).ToString + "/02/" + Year(dtYearEndDate).ToString)
                dtYearStartDate = DateValue("01/03/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "")
            Else
                strMonthStart = "APR"
                ' An April year runs from 1 April of the start year to 31 March of the end year.
                dtYearEndDate = DateValue("31/03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) & "")
                dtYearStartDate = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "")
            End If


            'Salary Details Calculated for Current Degree
            adSalaryCalculated = Nothing
            dsSalaryCalculated.Clear()
            ' MonthID descending puts the latest month first, and its SalMonth names the month in
            ' the label below.
            StrSql = "Select * From [Monthly Salary Details] " & _
                      "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY Order By MonthID DESC"
            CheckDatabaseConnection()
            adSalaryCalculated = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adSalaryCalculated.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adSalaryCalculated.Fill(dsSalaryCalculated, "SalaryCalculated")

            ' With no salary rows yet, the label falls back to the start month, MAR or APR.
            If dsSalaryCalculated.Tables(0).Rows.Count = 0 Then
                lblTDSCOmputationMonth.Text = "TDS Computation for " & strMonthStart & Space(1) & cboFinancialYear.Text
            Else
                lblTDSCOmputationMonth.Text = "TDS Computation for " + dsSalaryCalculated.Tables(0).Rows(0).Item("SalMonth") + Space(1) + cboFinancialYear.Text
            End If

            Dim adOtherDeduction As New SqlClient.SqlDataAdapter

            ' Fills dsOtherDeduction, which was cleared near the top of this handler, so old rows
            ' do not mix with the new year's rows.
            StrSql = "Select * From [Employee Deduction For Estimated TDS Computation] " & _
                       "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY"
            CheckDatabaseConnection()
            adOtherDeduction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adOtherDeduction.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adOtherDeduction.Fill(dsOtherDeduction, "OtherDeduction")
            ' Runs last because it depends on the datasets, strMonthStart and the dates set above.
            LoadEmployeeAndTheirTDSDetails()
            Exit Sub
        Catch ex As Exception
            LogError(ex.Message, "cboFinancialYear_ClickEvent", True)
        Finally
            StrSql = vbNullString
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            blnDataLoading = False

            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Skipped while the form is still loading. Only the grid is reloaded; the datasets stay those
    ''' from the last financial-year selection.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboBranch.SelectedIndex = -1 Or blnFormLoadinProgress = True Then Exit Sub
        If intUpdatedRow <> -1 Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Call btnSaveTDSDetails_Click(sender, e)
            End If
        End If


        LoadEmployeeAndTheirTDSDetails()

    End Sub
    ''' <summary>
    ''' Same flow as the branch handler: skipped during form load, with an offer to save pending
    ''' edits before the grid reloads.
    ''' </summary>
    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        If cboClass.SelectedIndex = -1 Or blnFormLoadinProgress = True Then Exit Sub
        If intUpdatedRow <> -1 Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Call btnSaveTDSDetails_Click(sender, e)
            End If
        End If
        LoadEmployeeAndTheirTDSDetails()
    End Sub
    ''' <summary>
    ''' The hover and leave effects run only when the colour theme is on. They use helpers on
    ''' frmAttaindenceRegForm.
    ''' </summary>
    Private Sub btnHideTDS_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHideTDS.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnHideTDS)
        End If
    End Sub

    Private Sub btnHideTDS_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHideTDS.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnHideTDS)
        End If
    End Sub

End Class
