' Builds the column layout of a weekly payment spreadsheet from the salary structure in
' dsSalaryStructure. It adds any missing allowance or deduction columns to the [Weekly Payment
' Details] table and loads the month and week settings from dsMonthRange. The Load handler fills
' the header labels, sets the combos and then calls PreapreStructure. PreapreStructure records
' each key column position in class-level index fields and builds the shared StrSql and
' strAllowances strings. The FormClosing handler offers to save pending changes. Both event
' handlers clear the shared StrSql and sqlCmdTPForms and close sqlReaderTPForms in their Finally
' blocks.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out columns from index 9 onward. For example, with 3 earnings and 2 deductions the
    ''' layout is: earnings 9-11, special allowance 12, gross 13, deductions 14-15, special
    ''' deduction 16, PF 17, ESIC 18, PT 19, salary after deduction 20, overtime 21, advance 22,
    ''' salary payable 23, and hidden columns 24-26, giving a final ColumnCount of 27.
    ''' dsSalaryStructure and dsMonthRange must each have a row 0; if either is empty, the exception
    ''' is caught and logged.
    ''' </summary>
    Private Sub PreapreStructure()
        Dim strFinancialYear As String
        Dim intColumn As Integer, intRowCounter As Integer
        Try
            Dim dadUserDetails As New SqlDataAdapter
            Dim dsUserDetails As New DataSet
            ' Lists the table's existing non-fixed columns, so that each salary heading can be
            ' checked for whether it already exists as a column.
            StrSql = "Select Column_name as ColName,Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Weekly Payment Details' And Column_name Not In ('DeductorAssesseeNo','EmployeeID','FY','SalMonth','WeekStartFrom','WeekEndAt','TotalWorkingDays', 'ActualWorkingDays','NoofSHiftWorked','UnpaidLeaves','ExtraWorkingDays','SPLAllowance','GrossSalary','SPLDeduction','PF','ESIC','PT','SalaryAfterDeduction','Advance','Overtime','OvertimeHr','SalaryPayable')"
            dadUserDetails = New SqlDataAdapter(StrSql, cnTpForms)
            dadUserDetails.Fill(dsUserDetails, "PaymentColumns")

            Dim cltNumber As New FarPoint.Win.Spread.CellType.NumberCellType
            cltNumber.DecimalPlaces = 2

            'First Change the text of the existing columns
            strAllowances = ""
            ' StrSql now accumulates a single ALTER TABLE statement. It stays empty when no
            ' heading is missing, and then nothing is executed at the end.
            StrSql = ""

            intColumn = 9
            ' Only rows of the first row's financial year are used. This local variable shadows
            ' the one set in the Load handler, so the year comes from the data, not from the
            ' combo.
            strFinancialYear = dsSalaryStructure.Tables(0).Rows(0).Item("FinancialYear")
            For intRowCounter = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1
                ' This loop stops at the first row whose year differs, so earnings are read only
                ' from the leading run of matching rows.
                If strFinancialYear <> dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("FinancialYear") Then
                    Exit For
                Else
                    ' Adds a column whenever intColumn reaches the last one, keeping a spare
                    ' column beyond it. For example, with ColumnCount 10 and intColumn 9, the
                    ' count becomes 11.
                    If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                        sprAttaindenceReg_Sheet1.ColumnCount += 1
                    End If
                    ' DBNull counts as empty. A row with no SalaryDetails adds no column and does
                    ' not advance intColumn.
                    If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("SalaryDetails")) = True, "", dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("SalaryDetails")) <> "" Then
                        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("SalaryDetails")
                        ' The column Tag is 1 when PFApplicable is true and 0 otherwise, including
                        ' when it is DBNull.
                        sprAttaindenceReg_Sheet1.Columns(intColumn).Tag = IIf(IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("PFApplicable")) = True, False, dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("PFApplicable")) = True, 1, 0)
                        ' Single quotes are doubled for the DataTable filter. Zero matches means
                        ' the heading is not yet a table column.
                        If dsUserDetails.Tables(0).Select("ColName='" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "'", "''") & "'").Length = 0 Then
                            If StrSql = "" Then
                                ' A closing bracket in the heading is doubled so the name stays a
                                ' valid bracketed identifier. The first missing column starts the
                                ' ADD clause, and later ones are appended after commas as nullable
                                ' float columns.
                                StrSql = "Alter Table [Weekly Payment Details] Add [" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "]", "]]") & "] [float] Null "
                            Else
                                StrSql = StrSql & ",[" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "]", "]]") & "] [float] Null"
                            End If
                        End If
                        ' strAllowances collects every earnings and deduction heading in
                        ' bracketed, comma-separated form, whether or not the column is new.
                        If strAllowances = "" Then
                            strAllowances = "[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                        Else
                            strAllowances = strAllowances & ",[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                        End If
                        sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
                        sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
                        sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
                        intColumn += 1
                    End If
                End If
            Next

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' The special allowance column is always created and is counted inside the Earnings
            ' group. When SpecialCommissionApplicable is False it is only hidden. Unlike the
            ' earnings columns, it is not locked.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = strSpecialAll
            If SpecialCommissionApplicable = False Then sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intSpecialAllowance = intColumn
            intColumn = intColumn + 1


            'Gross
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' Header row 0 holds group titles and row 1 holds individual headings. A stand-alone
            ' column spans both rows with RowSpan 2.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Gross Salary"
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            intGrossSalaryColumn = intColumn
            intColumn += 1
            ' Earnings spans from column 9 up to, but not including, the gross column. With gross
            ' at 13 that gives a span of 4, covering columns 9-12.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, 9).ColumnSpan = intGrossSalaryColumn - 9
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, 9).Text = "Earnings"

            For intRowCounter = 0 To dsSalaryStructure.Tables(0).Rows.Count - 1
                ' Unlike the earnings loop, this loop checks every row and keeps each one whose
                ' year matches, so it does not stop at the first mismatch.
                If strFinancialYear = dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("FinancialYear") Then
                    If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                        sprAttaindenceReg_Sheet1.ColumnCount += 1
                    End If
                    ' Deduction headings follow the same rules as earnings: empty or DBNull values
                    ' are skipped, missing columns are added to the ALTER statement, and headings
                    ' are appended to strAllowances. No PF tag is set here.
                    If IIf(IsDBNull(dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("DeductionDetails")) = True, "", dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("DeductionDetails")) <> "" Then
                        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = dsSalaryStructure.Tables(0).Rows(intRowCounter).Item("DeductionDetails")
                        If dsUserDetails.Tables(0).Select("ColName='" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "'", "''") & "'").Length = 0 Then
                            If StrSql = "" Then
                                StrSql = "Alter Table [Weekly Payment Details] Add [" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "]", "]]") & "] [float] Null"
                            Else
                                StrSql = StrSql & ",[" & Replace(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text, "]", "]]") & "] [float] Null"
                            End If
                        End If
                        If strAllowances = "" Then
                            strAllowances = "[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                        Else
                            strAllowances = strAllowances & ",[" & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                        End If
                        sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
                        sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
                        sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
                        intColumn += 1
                    End If
                End If
            Next


            'SPL Deduction
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' The special deduction column is left unlocked for entry. It is hidden, not removed,
            ' when SpecialDeductionApplicable is False, so later indexes do not shift.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = strSpecialDeduction
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intSpecialDeduction = intColumn
            If SpecialDeductionApplicable = False Then sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            intColumn = intColumn + 1

            'PF
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "PF"
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            intPFColumn = intColumn
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            ' The PF column keeps its index when hidden, so intPFColumn stays valid whether or not
            ' the PF computation is on.
            If blnPerformPFComputation = False Then
                sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            End If

            intColumn = intColumn + 1

            'ESIC
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "ESIC"
            intESICColumn = intColumn
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            If blnPerformESICComputation = False Then
                sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            End If
            intColumn = intColumn + 1

            'PT and Tax

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "PT"
            ' PT is always hidden but still takes a position, which intPTColumn records.
            sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intPTColumn = intColumn
            intColumn = intColumn + 1

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Salary after Deduction"
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intSalaryAfterDeduction = intColumn
            intColumn = intColumn + 1
            ' The Deductions group starts just after gross and ends before salary after deduction.
            ' For example, 20 − 14 gives a span of 6, covering columns 14-19 including the special
            ' deduction, PF, ESIC and PT columns.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intGrossSalaryColumn + 1).ColumnSpan = intSalaryAfterDeduction - (intGrossSalaryColumn + 1)
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intGrossSalaryColumn + 1).Text = "Deductions"

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Overtime"
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            ' In a single-line If, every statement after Then belongs to the If. Column 7 is
            ' therefore hidden only when blnShowOvertimeColumn is False.
            If blnShowOvertimeColumn = False Then sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False : sprAttaindenceReg_Sheet1.Columns(7).Visible = False
            intOvertimeColumn = intColumn
            intColumn = intColumn + 1

            'Advance

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' Advance is the only column after the deduction group that is left unlocked for
            ' entry.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Advance"
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intAdvanceColumn = intColumn
            intColumn = intColumn + 1

            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' The salary payable column's index is not kept in a field. Its position is simply the
            ' one right after advance.
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Salary Payable"
            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprAttaindenceReg_Sheet1.Columns(intColumn).Locked = True
            sprAttaindenceReg_Sheet1.Columns(intColumn).CellType = cltNumber
            sprAttaindenceReg_Sheet1.Columns(intColumn).Width = (100)
            intColumn = intColumn + 1

            'Add hidden PF registration Date Column
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            ' Hidden helper columns are named through Label rather than header cell text.
            sprAttaindenceReg_Sheet1.Columns(intColumn).Label = "PF Reg. Date"
            sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            intPfRegDateCol = intColumn
            intColumn = intColumn + 1

            'Add hidden PF amount Column
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            sprAttaindenceReg_Sheet1.Columns(intColumn).Label = "PFAmount"
            sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            intPfAmountCol = intColumn
            intColumn = intColumn + 1

            'Add hidden ESIC registration Date Column
            If intColumn >= sprAttaindenceReg_Sheet1.ColumnCount - 1 Then
                sprAttaindenceReg_Sheet1.ColumnCount += 1
            End If
            sprAttaindenceReg_Sheet1.Columns(intColumn).Label = "ESICDate"
            sprAttaindenceReg_Sheet1.Columns(intColumn).Visible = False
            intESICRegDateCol = intColumn

            ' Sets the final count so the ESIC date column is the last one. This drops the spare
            ' column kept by the growth checks.
            sprAttaindenceReg_Sheet1.ColumnCount = intColumn + 1

            ' The month list follows the configured year start. "APR" (in any case) gives April to
            ' March; any other value, including DBNull, gives March to February.
            If UCase(IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("StartingYear")) = True, "", dsMonthRange.Tables(0).Rows(0).Item("StartingYear"))) = "APR" Then
                cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            Else
                cboMonth.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
            End If
            ' Each setting falls back to a default when DBNull: "01", "Month End",
            ' MonthStart.From_Cureent_Month, "MON" and "SUN".
            strMonthStart = IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("MonthStartFrom")) = True, "01", dsMonthRange.Tables(0).Rows(0).Item("MonthStartFrom"))
            strMonthEnd = IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("MonthEndAT")) = True, "Month End", dsMonthRange.Tables(0).Rows(0).Item("MonthEndAT"))
            MonthStartStatus = IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("MonthOF")) = True, MonthStart.From_Cureent_Month, dsMonthRange.Tables(0).Rows(0).Item("MonthOF"))

            strWeekStartFrom = IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("WeekStartFrom")) = True, "MON", dsMonthRange.Tables(0).Rows(0).Item("WeekStartFrom"))
            ' The week start is also kept in numeric form, converted by WeekDayNumber.
            intWeekstartFrom = WeekDayNumber(strWeekStartFrom)
            strWeekEndAt = IIf(IsDBNull(dsMonthRange.Tables(0).Rows(0).Item("WeekEndAt")) = True, "SUN", dsMonthRange.Tables(0).Rows(0).Item("WeekEndAt"))

            ' The ALTER statement runs only after all headings have been gathered, as a single
            ' command. A CommandTimeout of 0 makes it wait without a time limit.
            If StrSql <> "" Then
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If

            ' Selects the first month of the financial-year order that was just added.
            cboMonth.SelectedIndex = 0

        Catch ex As Exception
            ' Errors are logged under the Load handler's name, because that is the only caller
            ' shown.
            LogError(ex.Message, "frmWeeklyPaymentDetails_Load", True)
        End Try
    End Sub
    ''' <summary>
    ''' Closing is never cancelled. Answering No discards the pending changes and exits, while Yes
    ''' saves them first. The Finally block runs on both paths.
    ''' </summary>
    Private Sub frmWeeklyPaymentDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If blnWeeklyPaymentDetailsChanged = True Then
                If MsgBox("Do you want to save the chnages in Payment Sheet for the period from " & lblDateFrom.Text & " to " & lblDateTo.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    blnWeeklyPaymentDetailsChanged = False
                    Exit Sub
                Else
                    SaveWeeklyPaymentDetails()
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmWeeklyPaymentDetails_FormClosing", True)
        Finally
            StrSql = Nothing
            ' Releases the shared command and closes the shared reader if it was opened, so later
            ' use starts fresh.
            sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub
    Private Sub frmWeeklyPaymentDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' blnFormLoading marks the setup phase. The Finally block resets it even when setup
            ' fails.
            blnFormLoading = True
            FormSettings()
            ' Joins the names with single spaces and adds the space after the middle name only
            ' when a middle name exists. For example, "A", "" and "B" give "A B".
            lblDeductorPayName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & IIf(frmOrganisationIndex.txtMiddleName.Text <> "", Space(1), "") & frmOrganisationIndex.txtLastName.Text
            lblFY.Text = "F.Y. " & frmOrganisationIndex.cboFinancialYear.Text
            strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
            LoadBranchCombo()

            cboPFStatus.SelectedIndex = 0

            ' The structure is built last, after the labels, branch combo and PF status have been
            ' set.
            PreapreStructure()
        Catch ex As Exception
            LogError(ex.Message, "frmWeeklyPaymentDetails_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            blnFormLoading = False
        End Try
    End Sub

End Class
