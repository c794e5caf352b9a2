' Builds the column layout of the pay-structure grid from the deductor's latest salary structure,
' and deletes saved pay-structure rows for selected employees. LoadpaymenStructureSchema reads the
' structure rows once and lays out columns left to right: fixed columns, Basic Pay, each
' non-variable allowance, totals, deductions, then flag and audit columns. It stores each special
' column's index in form-level fields, and builds two SQL select lists whose bracketed names
' follow the grid labels. Both routines share the form's StrSql, sqlCmdTPForms and
' sqlReaderTPForms and open the connection through CheckDatabaseConnection before each command.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

#Region "Form level Variables"

    'Payment Structure Indexes
#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Lays out the grid for the structure in force in strFinancialYear. Example with non-variable
    ''' allowances HRA and DA and two deductions: Basic 6, HRA 7, DA 8, Total Salary 9, PF
    ''' Applicable 10, deductions 11–12, Total Deductions 13, then Class 14 through Change Remark
    ''' 24. The spare columns from 25 to 49 are then removed.
    ''' </summary>
    Private Sub LoadpaymenStructureSchema(strFinancialYear As String)
        Dim intCtr As Integer
        Dim intCol As Integer
        Dim dblCol As Double
        Dim dsTPForms As New DataSet
        Dim sdTPForms As New SqlDataAdapter
        Dim strValue As String
        Dim ct As FarPoint.Win.Spread.CellType.NumberCellType
        Dim strSalaryName As String
        Dim blnHRAExistence As Boolean
        Dim strColName As String
        Try
            ct = New FarPoint.Win.Spread.CellType.NumberCellType
            ' Cutting the sheet back to six columns drops the columns left by an earlier load. The
            ' sheet is then widened to 50 so the dynamic columns have room. Each later step still
            ' adds one column if it runs past the end.
            sprPaymentStructure_Sheet1.ColumnCount = 6
            TPFormMain.blnStructureAbsent = False
            blnFBPAllPresent = False
            sprPaymentStructure_Sheet1.Rows(0).Visible = True
            sprPaymentStructure_Sheet1.Columns(2).Width = 200
            sprPaymentStructure_Sheet1.Columns(3).Width = 60
            sprPaymentStructure_Sheet1.ColumnCount = 50
            ' These lists are refilled on every load and read later as the salary heads,
            ' deductions and PF/ESIC-bearing heads of the current structure.
            Allowances = New ArrayList
            Deductions = New ArrayList
            PFAllowances = New ArrayList
            ESICAllowances = New ArrayList
            Allowances.Clear()
            Deductions.Clear()
            PFAllowances.Clear()
            ESICAllowances.Clear()

            ' The employee select list starts with the fixed aliased fields and Basic Pay. One
            ' bracketed name is appended for each allowance and deduction column, in grid order.
            strSelectPayStructure = "EmployeeId AS PayStructureEmployeeID,IncremenrDuration As CurrentIncrementDuration ,IncrementSlab As CurrentIncrementSlab,PayScaleRange As CurrentPayScale,MonthName As CurrentScaleMonth,[Basic Pay*]"

            ' Parallel list for increments. Allowance and deduction columns are aliased as Col
            ' plus their grid index, so HRA at column 7 becomes "[HRA] As Col7".
            strSelectPayStructureToIncrement = "EmployeeId As EmployeeHavingIncrement,IncremenrDuration,IncrementSlab ,[Basic Pay*] AS Col3"

            ' Column 4 is hidden unless the first deductor type is chosen. In that case it becomes
            ' a drop-down of the distinct ClassName values in the grade-pay data.
            If frmOrganisationIndex.cboDeductorType.SelectedIndex <> 0 Then
                sprPaymentStructure_Sheet1.Columns(4).Visible = False
            Else
                Dim dtClass As New DataTable
                Dim lstClass As New ListBox
                Dim objClasscellTyp As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                ' ToTable with distinct=True returns each class name once, whatever the number of
                ' grade-pay rows that share it.
                dtClass = frmOrganisationIndex.dsGradePay.Tables(0).DefaultView.ToTable(True, "ClassName")
                For intRow As Integer = 0 To dtClass.Rows.Count - 1
                    lstClass.Items.Add(dtClass.Rows(intRow).Item(0))
                Next
                objClasscellTyp.ListControl = lstClass
                sprPaymentStructure_Sheet1.Columns(4).CellType = objClasscellTyp
            End If


            ' Zero means no Grade Pay or Flexible Benefits column was found in this structure.
            intGradePayColumn = 0
            intFBPColumn = 0
            ' Basic Pay* always sits at column 6, right after the six fixed columns.
            intCol = 6
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Basic Pay*"
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ct
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()

            intCol = 7
            ' "-1" marks that no FinancialYear has been read yet. The first row's year is captured
            ' and the loop stops at the first row with a different year.
            strValue = "-1"

            'Latest Salary Structure is picked by the procedure below 
            StrSql = "Select * From [Deductor Salary Structure]  Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And  FinancialYear =(Select Max(FinancialYear) From  [Deductor Salary Structure]  Where AssesseeNo=@AssesseeNo And DeductorId=@DeductorId And FinancialYear<=@FinancialYear)  ORDER BY FinancialYear DESC"

            ' The subquery picks the highest FinancialYear not after the given one, so a year
            ' without its own structure inherits the latest earlier one.
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            ' Only the first four characters of the year text are compared. A value such as
            ' "2023-24" is matched as "2023".
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", VB.Left(strFinancialYear, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' With no rows, intCol stays 7 and no Total Salary column is labelled. PF Applicable
            ' then lands at column 8.
            If sqlReaderTPForms.HasRows = True Then
                intCol = 7
                While sqlReaderTPForms.Read
                    If strValue = "-1" Then strValue = sqlReaderTPForms.Item("FinancialYear")
                    If strValue <> sqlReaderTPForms.Item("FinancialYear") Then Exit While
                    If intCol > sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1

                    ' Rows with a blank SalaryDetails add no salary column, but their
                    ' DeductionDetails is still checked below.
                    If Trim(IIf(IsDBNull(sqlReaderTPForms.Item("SalaryDetails")) = True, "", sqlReaderTPForms.Item("SalaryDetails"))) <> "" Then
                        ' The PF and ESIC lists include Basic Pay* when flagged, even though Basic
                        ' gets no new column here.
                        If IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicable")) = True, False, sqlReaderTPForms.Item("PFApplicable")) = True Then
                            PFAllowances.Add(sqlReaderTPForms.Item("SalaryDetails"))
                        End If
                        If IIf(IsDBNull(sqlReaderTPForms.Item("ComputeESICON")) = True, False, sqlReaderTPForms.Item("ComputeESICON")) = True Then
                            ESICAllowances.Add(sqlReaderTPForms.Item("SalaryDetails"))
                        End If

                        ' Basic Pay* already has its fixed column 6, so it is skipped to avoid a
                        ' duplicate.
                        If Not sqlReaderTPForms.Item("SalaryDetails") = "Basic Pay*" Then
                            If UCase(sqlReaderTPForms.Item("SalaryDetails")) = "HRA" Then
                                blnHRAExistence = True
                            End If

                            ' Doubled single quotes in stored names are collapsed to one for
                            ' display. For example, "Driver''s" shows as "Driver's".
                            strSalaryName = Replace(sqlReaderTPForms.Item("SalaryDetails"), "''", "'")

                            ' The colour and DataField are reset first because this column may
                            ' still carry settings from an earlier load or from a variable head
                            ' skipped just before.
                            sprPaymentStructure_Sheet1.Columns(intCol).Label = Replace(IIf(IsDBNull(sqlReaderTPForms.Item("SalaryDetails")) = True, "", sqlReaderTPForms.Item("SalaryDetails")), "''", "'")
                            sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.Empty
                            sprPaymentStructure_Sheet1.Columns(intCol).DataField = ""
                            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ct
                            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
                            ' CTC-applicable heads are shaded WhiteSmoke. Finding any one of them
                            ' sets blnFBPAllPresent.
                            If IIf(IsDBNull(sqlReaderTPForms.Item("CTCApplicable")) = True, False, sqlReaderTPForms.Item("CTCApplicable")) = True Then
                                sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.WhiteSmoke
                                blnFBPAllPresent = True
                            End If
                            ' DataField is used only as a marker here: "Exclude" flags a head left
                            ' out of tax computation.
                            If IIf(IsDBNull(sqlReaderTPForms.Item("DonotInCludeInTaxComputation")) = True, False, sqlReaderTPForms.Item("DonotInCludeInTaxComputation")) = True Then
                                sprPaymentStructure_Sheet1.Columns(intCol).DataField = "Exclude"
                            End If

                            ' The column Tag holds the head's FBPApplicable flag, with False when
                            ' null.
                            sprPaymentStructure_Sheet1.Columns(intCol).Tag = IIf(IsDBNull(sqlReaderTPForms.Item("FBPApplicable")) = True, False, sqlReaderTPForms.Item("FBPApplicable"))

                            ' Only non-variable heads keep their column and move intCol on. A
                            ' variable head's label and formatting stay on the same index and are
                            ' overwritten by the next head.
                            If Trim(IIf(IsDBNull(sqlReaderTPForms.Item("SalaryDetails")) = True, "", sqlReaderTPForms.Item("SalaryDetails"))) <> "" And IIf(IsDBNull(sqlReaderTPForms.Item("AllowanceVariable")) = True, False, sqlReaderTPForms.Item("AllowanceVariable")) = False Then
                                Allowances.Add(sqlReaderTPForms.Item("SalaryDetails"))
                                strSelectPayStructure = strSelectPayStructure & ",[" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "]"
                                strSelectPayStructureToIncrement = strSelectPayStructureToIncrement & ",[" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "] As Col" + intCol.ToString() + ""

                                ' The Grade Pay column is read-only and tinted, and its index is
                                ' kept so other code can fill it.
                                If UCase(sprPaymentStructure_Sheet1.Columns(intCol).Label) = "GRADE PAY" Then
                                    sprPaymentStructure_Sheet1.Columns(intCol).Locked = True
                                    sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.AliceBlue
                                    intGradePayColumn = intCol
                                End If

                                If UCase(sprPaymentStructure_Sheet1.Columns(intCol).Label) = "FLEXIBLE BENEFITS" Then
                                    intFBPColumn = intCol
                                End If


                                ' Advancing only here keeps the allowance columns contiguous, with
                                ' no gaps for skipped rows.
                                intCol = intCol + 1

                            End If

                        End If
                    End If

                    ' Deductions are gathered from the same rows whenever DedMode is false or
                    ' null. They become columns only after the salary block is finished.
                    If Trim(IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDetails")) = True, "", sqlReaderTPForms.Item("DeductionDetails"))) <> "" And IIf(IsDBNull(sqlReaderTPForms.Item("DedMode")) = True, False, sqlReaderTPForms.Item("DedMode")) = False Then
                        Deductions.Add(sqlReaderTPForms.Item("DeductionDetails"))
                    End If
                End While
                ' Total Salary takes the first column after the last allowance, for example 9 when
                ' allowances fill 7 and 8.
                If intCol > sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
                sprPaymentStructure_Sheet1.Columns(intCol).Label = "Total Salary"
                intSalaryColumn = intCol         ' Total Column
                sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.AliceBlue
                sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            End If
            ' The reader must be closed before any later command can use the shared connection.
            sqlReaderTPForms.Close()

            Dim ctCheckBox As New FarPoint.Win.Spread.CellType.CheckBoxCellType

            ' PF Applicable follows Total Salary. It is created locked and hidden further below,
            ' and its index is kept in intPTColumn.
            intCol = intCol + 1
            If intCol > sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "PF Applicable"
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ctCheckBox
            sprPaymentStructure_Sheet1.Columns(intCol).Width = 100
            sprPaymentStructure_Sheet1.Columns(intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            intPTColumn = intCol


            ''Create Deduction Columns in Sheet starting after the last salary column
            If Deductions.Count > 0 Then
                ' Deduction columns start right after PF Applicable. Each is added to both select
                ' lists the same way as allowances.
                intCol = intCol + 1
                For intCtr = 0 To Deductions.Count - 1
                    If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
                    sprPaymentStructure_Sheet1.Columns(intCol).Label = Deductions(intCtr)
                    sprPaymentStructure_Sheet1.Columns(intCol).CellType = ct
                    sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
                    strSelectPayStructure = strSelectPayStructure & ",[" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "]"
                    strSelectPayStructureToIncrement = strSelectPayStructureToIncrement & ",[" & sprPaymentStructure_Sheet1.Columns(intCol).Label & "] As Col" + intCol.ToString() + ""
                    intCol = intCol + 1
                Next
                ' Total Deductions follows the last deduction and is locked. Without deductions
                ' neither this column nor intDeductionColumn is set.
                If intCol > sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
                sprPaymentStructure_Sheet1.Columns(intCol).Label = "Total Deductions"
                intDeductionColumn = intCol
                sprPaymentStructure_Sheet1.Columns(intCol).BackColor = Color.AliceBlue
                sprPaymentStructure_Sheet1.Columns(intCol).Locked = True
                sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            End If


            ' From here each trailing column takes the next index in turn, and its position is
            ' saved in a form-level field.
            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Class"
            intClassColumn = intCol


            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "EmpID"
            intIDColumn = intCol

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "EmpID"
            ' This column's index is saved as intBranchColumn, and the column is hidden below.
            intBranchColumn = intCol

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "HRA Applicable"
            sprPaymentStructure_Sheet1.Columns(intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ctCheckBox
            intHRAApplicable = intCol

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Rented House"
            sprPaymentStructure_Sheet1.Columns(intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ctCheckBox
            intRentedHouseColumn = intCol

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Rent Paid per month"
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ct
            sprPaymentStructure_Sheet1.Columns(intCol).Width = 100
            intRentPaidColumn = intCol

            ' The three house-rent columns are shown only if the structure has a head named HRA,
            ' in any letter case.
            If blnHRAExistence = False Then
                sprPaymentStructure_Sheet1.Columns(intRentedHouseColumn).Visible = False
                sprPaymentStructure_Sheet1.Columns(intRentPaidColumn).Visible = False
                sprPaymentStructure_Sheet1.Columns(intHRAApplicable).Visible = False
            End If

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Surcharge Applicable"
            sprPaymentStructure_Sheet1.Columns(intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            sprPaymentStructure_Sheet1.Columns(intCol).CellType = ctCheckBox
            ' The surcharge column is a check box like the HRA columns, but it is always visible.
            intSurchargeApplicableColumn = intCol


            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Increment Duration"
            intSalaryIncrementColumn = intCol
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Last Change / Modified By"
            intSalaryModifiedByColumn = intCol
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            ' The audit columns are locked, so their contents can only change through code.
            sprPaymentStructure_Sheet1.Columns(intCol).Locked = True

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Last Modified On"
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            sprPaymentStructure_Sheet1.Columns(intCol).Locked = True

            intCol = intCol + 1
            If intCol >= sprPaymentStructure_Sheet1.ColumnCount - 1 Then sprPaymentStructure_Sheet1.ColumnCount = sprPaymentStructure_Sheet1.ColumnCount + 1
            sprPaymentStructure_Sheet1.Columns(intCol).Label = "Change Remark"
            sprPaymentStructure_Sheet1.Columns(intCol).Width = sprPaymentStructure_Sheet1.Columns(intCol).GetPreferredWidth()
            sprPaymentStructure_Sheet1.Columns(intCol).Locked = True


            ' Removes every column after Change Remark. In the worked example, 25 columns starting
            ' at index 25 go.
            If intCol <> sprPaymentStructure_Sheet1.ColumnCount - 1 Then
                sprPaymentStructure_Sheet1.RemoveColumns(intCol + 1, sprPaymentStructure_Sheet1.ColumnCount - 1 - intCol)
            End If

            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()

            ' PF Applicable, EmpID, Class and the branch column stay in the sheet for code to read
            ' but are hidden from the user.
            sprPaymentStructure_Sheet1.Columns(intPTColumn).Locked = True
            sprPaymentStructure_Sheet1.Columns(intPTColumn).Visible = False
            sprPaymentStructure_Sheet1.Columns(intIDColumn).Visible = False
            sprPaymentStructure_Sheet1.Columns(intClassColumn).Visible = False
            sprPaymentStructure_Sheet1.Columns(intBranchColumn).Visible = False
            sprPaymentStructure_Sheet1.Columns(sprPaymentStructure_Sheet1.ColumnCount - 1).Visible = True


            sprPaymentStructure_Sheet1.Rows(0).Visible = True

        Catch exc As Exception
            LogError(exc.Message, "LoadSalarySpreadSchema", True)
            ' The error is logged with its message, and the reader is closed so the connection is
            ' not left busy.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Finally
            ' The shared command and SQL text are cleared on every exit path. The reader is closed
            ' once more, because the catch path may not have reached the earlier Close.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This Function is for Spread Settings
    ''' </summary>
    Private Sub SetSpreadSettings(ActiveSpread As Control)

        ' The Control passed in is used as an FpSpread. Any other control type fails at the
        ' assignment.
        Dim ActiveSheetView As FarPoint.Win.Spread.FpSpread     'This is used to active the SpreadSheet
        Dim intCtr As Integer

        ActiveSheetView = ActiveSpread              'Converting ActiveSpreadsheet to ActiveSheetSpeadSheet

        ' From column 4 onward every column gets width 90 and loses its cell type. Columns 0 to 3
        ' keep their settings.
        For intCtr = 4 To ActiveSheetView.ActiveSheet.ColumnCount - 1
            ActiveSheetView.ActiveSheet.Columns(intCtr).Width = 90
            ActiveSheetView.ActiveSheet.Columns(intCtr).ResetCellType()
        Next

        ' Sheet size is fixed at 100 by 100 after the reset. Columns added by this resize are not
        ' part of the loop above.
        ActiveSheetView.ActiveSheet.ColumnCount = 100
        ActiveSheetView.ActiveSheet.RowCount = 100

    End Sub


    ''' <summary>
    ''' Deletes the saved pay rows of a run of selected employees, starting at the active row of the
    ''' pay-structure grid.
    ''' </summary>
    Private Sub mnuDeleteRows_Click(sender As Object, e As EventArgs) Handles mnuDeleteRows.Click
        Try
            ' A read-only user is refused unless they also have admin level.
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim intCtr As Integer
            Dim strControlName As String

            ' The handler acts only when the pay-structure grid has focus. With any other active
            ' control it does nothing.
            strControlName = Me.ActiveControl.Name
            Select Case strControlName
                Case "sprPaymentStructure"
                    intCtr = sprPaymentStructure_Sheet1.ActiveRowIndex
                    If intCtr = "-1" Then
                    Else
                        If MsgBox("This will delete the Pay Structure For seleced employee(s)." & vbCrLf & "Do you want to continue.?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
                        ' The loop starts at the active row, so selected rows above it are not
                        ' deleted. Its upper bound is fixed when the loop starts, so clearing rows
                        ' does not shorten it.
                        For intCtr = intCtr To (sprPaymentStructure_Sheet1.NonEmptyRowCount - 1)
                            ' A row is processed only if its column 1 cell is selected and it has
                            ' an employee id in column 0. The first row that fails either test
                            ' ends the loop.
                            If sprPaymentStructure_Sheet1.IsSelected(intCtr, 1) = True And sprPaymentStructure_Sheet1.Cells(intCtr, 0).Text <> Nothing Then
                                StrSql = "Delete From [Deductor Salray Detail] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeductorId=@DeductorId And EmployeeId=@EmployeeId And AY=@AY And MonthName=@MonthName"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeId", sprPaymentStructure_Sheet1.Cells(intCtr, 0).Text.ToString)
                                ' The assessment year is the first four characters of the chosen
                                ' financial year, the same rule used when loading the structure.
                                sqlCmdTPForms.Parameters.AddWithValue("@AY", VB.Left(cboFinancialYear.Text, 4))
                                ' The month comes from column 3. Empty text is sent as an empty
                                ' string, so the delete matches rows stored with a blank
                                ' MonthName.
                                sqlCmdTPForms.Parameters.AddWithValue("@MonthName", If(sprPaymentStructure_Sheet1.Cells(intCtr, 3).Text, ""))
                                sqlCmdTPForms.ExecuteNonQuery()
                                ' After the database delete, only the values in that row are
                                ' cleared. The row itself and its formatting stay in the grid.
                                sprPaymentStructure_Sheet1.ClearRange(intCtr, 0, 1, sprPaymentStructure_Sheet1.NonEmptyColumnCount, True)

                            Else
                                ' Stops at the first unselected or empty row, so only one
                                ' contiguous block is ever removed.
                                Exit For

                            End If
                        Next
                    End If
            End Select
        Catch exc As Exception
            LogError(exc.Message, "mnuDeleteRows_Click", True)

        Finally
            ' The shared command and SQL text are released whether or not the deletes succeeded.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

#End Region

End Class
