' Rebuilds the column layout of the payment summary grid, the arrears grid and the salary-item
' part of the attendance register from the deductor's salary structure for the latest financial
' year not later than the selected one. A single reader pass over the structure rows does most of
' the work. It adds an earnings column for each item that is shown, fills the form-level lists
' (Allowances, Deductions, PTAllowances, ESICAllowances, LeaveEncashmentAllowances) and
' dtADDetails, and inserts FBP columns into the attendance register. Variable-allowance and
' deduction columns are then inserted into the register as well, and each inserted group moves
' intAttArearsColumn to the right. After the structure-driven columns comes a run of fixed columns
' from PF through Last Modified By, whose indexes are stored in form fields such as intPFColumn
' and intNetsalaryColumn. The same pass builds strSelectIncome and
' strCurrentPayAllowancesDeductions from the same header texts the columns use.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form


#Region "Other Functions"

    ''' <summary>
    ''' Reads the structure over the form-level connection and depends on form fields set before the
    ''' call, such as intDeductorAssesseeNo, intDeductorId, intAttArearsColumn,
    ''' intAttLeaveEncashmentColumn, dtHiddenCols and blnAdminLevel. intAttArearsColumn is both
    ''' input and output: on entry it marks the attendance register's arrears column, and on exit it
    ''' points just past the last register column inserted here.
    ''' </summary>
    Private Sub LoadPaymentSummaryStructure(ByVal strFinancialYear As String)

        Dim intColumn As Integer
        ' Insert position in the attendance register for variable-allowance columns; it starts at
        ' intAttArearsColumn after any FBP columns have been placed.
        Dim intMovingCol As Integer
        Dim intCounter As Integer
        Dim intCounter2 As Integer
        ' Serves only as the list control that supplies the four payment-mode choices to the combo
        ' cell type; it is never added to the form's controls here.
        Dim HouseEsic As New ListBox
        Dim IncomePayMode As New ComboBoxCellType
        ' Sentinel meaning no financial year has been captured yet; the first row read replaces it
        ' with that row's FinancialYear.
        Dim strSelyear As String = "-1"
        Dim intFinancialyear As Integer
        ' Insert position in the attendance register for deductions that are entered through
        ' attendance.
        Dim intAttMovingCol As Integer
        ' Holds one "DedType&DedMode" text per deduction, at the same index as the deduction's
        ' name in Deductions, so one counter reads both lists.
        Dim ALLArray As New ArrayList
        ' Holds one "SalaryDetails&True" text per variable allowance; the part after the ampersand
        ' is tested later for a leading T.
        Dim strAllowances As New ArrayList
        Dim nCol As NumberCellType
        Dim nColOneDecimal As NumberCellType
        Dim nColTwoDecimal As NumberCellType
        ' Next free column in the arrears grid. Columns 0 to 2 are left as they are, so allowance
        ' columns start at 3.
        Dim intArrearColumnCount As Integer
        ' Insert position for FBP allowance columns in the attendance register.
        Dim intAttColStart As Integer

        ' Any runtime error jumps to errHandler, which logs it and resumes at CleanUp. Because of
        ' this, the reader is closed and blnFormLoading is cleared on both normal and failed runs,
        ' although a partly built layout can remain after a failure.
        On Error GoTo errHandler
        CheckDatabaseConnection()

        ' initialsing varible allownces start at ZERO
        intVariableAllowanceStart = 0
        ' initialsing varible allownces end at zero
        intVariableAllowanceEnd = 0

        '' initialises the allowance arraylist
        Allowances = New ArrayList
        ' initilaises the deduction arraylist
        Deductions = New ArrayList
        'Initialise The Pt Allownace Array list
        PTAllowances = New ArrayList
        ' Every list is recreated on each call, so names from a previously loaded structure never
        ' carry over into the new layout.
        ALLArray = New ArrayList
        LeaveEncashmentAllowances = New ArrayList
        ' Initialise the Esic Array List 
        ESICAllowances = New ArrayList

        Allowances.Clear()
        strAllowances.Clear()
        Deductions.Clear()
        PTAllowances.Clear()
        ALLArray.Clear()
        LeaveEncashmentAllowances.Clear()
        ESICAllowances.Clear()

        '' for making the payment mode editable
        IncomePayMode.Editable = True

        ' Stays raised for the whole rebuild and is lowered only at CleanUp.
        blnFormLoading = True
        '' Clear box before reloading
        dtADDetails.Columns.Clear()
        ' dtADDetails loses both its schema and its rows here; the schema is added back only when
        ' structure rows are found.
        dtADDetails.Rows.Clear()
        '' Adds items for the payment Mode Combo
        HouseEsic.Items.Add("By E-Transfer")
        HouseEsic.Items.Add("By Cheque")
        HouseEsic.Items.Add("By Cash")
        HouseEsic.Items.Add("On Hold")

        '' for setting the List in the comboCell Type
        IncomePayMode.ListControl = HouseEsic

        ' Rebuilt from empty on each load. Every name is appended in brackets with a leading comma
        ' except the first, e.g. [Basic Pay*],[HRA].
        strCurrentPayAllowancesDeductions = ""
        nCol = New NumberCellType
        nCol.DecimalPlaces = 2
        ' Amount type with two decimals and a ceiling just under ten billion; it is assigned as
        ' the cell type of amount columns in all three grids.
        nCol.MaximumValue = 9.99999999999E+009

        ''Clearing the columns and rows
        sprpaymentSummary_Sheet1.ColumnCount = 5
        ' The arrears grid is cut back to its three leading columns before allowance columns are
        ' appended.
        intArrearColumnCount = 3
        sprArrears_Sheet1.ColumnCount = intArrearColumnCount


        ''Loads the deductor salary structure of the latest financial year up to the selected one
        StrSql = " Select * From [Deductor Salary Structure] " & _
               " Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & _
               " And DeductorId=" & intDeductorId.ToString() & _
               " And  FinancialYear = (Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & _
               " And DeductorId=" & intDeductorId.ToString() & _
               " And FinancialYear Is Not Null And FinancialYear <> '' And FinancialYear <=@FinancialYear) "
        CheckDatabaseConnection()

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' The upper bound is the first four characters of the financial-year combo text, compared
        ' as text against FinancialYear. The subquery picks the greatest non-empty year not above
        ' that bound, so every returned row belongs to that one year.
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        ' When there are no structure rows, the header setup, the earnings columns and Gross
        ' Salary are all skipped. In that case intColumn keeps its initial 0, so the fixed columns
        ' below are laid out from column 0 and intGrossSalaryColumn is not updated.
        If sqlReaderTPForms.HasRows = True Then
            SetSpreadSettings(sprpaymentSummary)

            ' Gets one row per earnings column, keyed by SalaryDetails, carrying that item's
            ' evaluation and FBP settings from the structure.
            dtADDetails.Columns.AddRange(New DataColumn() {New DataColumn("SalaryDetails", System.Type.GetType("System.String")), _
                                                          New DataColumn("AllowanaceEvaluationCriteria", System.Type.GetType("System.Int32")), _
                                                          New DataColumn("AllDayPerCondnValue", System.Type.GetType("System.Int32")), _
                                                          New DataColumn("IdDayPerMatchPaidValue", System.Type.GetType("System.Int32")), _
                                                          New DataColumn("ElseDayPerMatchPaidValue", System.Type.GetType("System.Int32")), _
                                                          New DataColumn("FBPApplicable", System.Type.GetType("System.Boolean")), _
                                                          New DataColumn("FBPCarryForward", System.Type.GetType("System.Boolean"))})

            ''Header rows of the payment summary
            sprpaymentSummary_Sheet1.ColumnHeader.RowCount = 3
            ' Three header rows are used: row 0 holds group titles such as Earnings and
            ' Deductions, row 1 holds item names, and row 2 stays visible with a height of only 1.
            sprpaymentSummary_Sheet1.ColumnHeader.Rows(0).Height = 20
            sprpaymentSummary_Sheet1.ColumnHeader.Rows(1).Height = 40
            sprpaymentSummary_Sheet1.ColumnHeader.Rows(2).Visible = True
            ' The cells of row 2 carry each earnings column's ESIC flag in their Tag; the arrears
            ' grid reads this flag further down.
            sprpaymentSummary_Sheet1.ColumnHeader.Rows(2).Height = 1
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 1).Text = "Employee Name"
            sprpaymentSummary_Sheet1.Columns(1).Width = 159
            sprpaymentSummary_Sheet1.Columns(1).AllowAutoFilter = True
            ' The first three columns have no group title above them, so each spans rows 0 and 1.
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 0).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 1).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 2).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 2).Text = "Total Days for the Month "
            sprpaymentSummary_Sheet1.Columns(2).Width = 100

            ' One-decimal and two-decimal number types used for day and shift counts.
            nColOneDecimal = New NumberCellType
            nColTwoDecimal = New NumberCellType
            nColOneDecimal.DecimalPlaces = 1
            nColTwoDecimal.DecimalPlaces = 2
            nColOneDecimal.MaximumValue = 9.999999999E+009
            nColTwoDecimal.MaximumValue = 9.999999999E+009

            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 3).RowSpan = 2
            sprpaymentSummary_Sheet1.Columns(3).Width = 100
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 3).Text = "Salary Received For Day(s)"
            sprpaymentSummary_Sheet1.Columns(3).CellType = nColTwoDecimal
            ' strSelectIncome restarts here as the select list for the income query. Each column
            ' that maps to a stored field appends that field, so the list follows the column
            ' order.
            strSelectIncome = "ActualWorkingDays As EWorkingDays"

            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 4).RowSpan = 2
            sprpaymentSummary_Sheet1.Columns(4).Width = 100
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 4).Text = "No. of Shift worked"
            sprpaymentSummary_Sheet1.Columns(4).CellType = nColOneDecimal
            strSelectIncome = strSelectIncome + ",NoofShift As NShift"

            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 5).RowSpan = 2
            sprpaymentSummary_Sheet1.Columns(5).Width = 100
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 5).Text = "Extra Salary For Day(s)"
            sprpaymentSummary_Sheet1.Columns(5).CellType = nColOneDecimal
            ' Extra Salary is locked and adds no field to the select list.
            sprpaymentSummary_Sheet1.Columns(5).Locked = True

            ' Columns 0 to 4 are made read-only. The shift column's visibility is then decided by
            ' blnShiftApplicable, which overrides the Visible = True just above.
            sprpaymentSummary_Sheet1.Columns(3).Visible = True
            sprpaymentSummary_Sheet1.Columns(4).Visible = True
            sprpaymentSummary_Sheet1.Columns(0).Locked = True
            sprpaymentSummary_Sheet1.Columns(1).Locked = True
            sprpaymentSummary_Sheet1.Columns(2).Locked = True
            sprpaymentSummary_Sheet1.Columns(3).Locked = True
            sprpaymentSummary_Sheet1.Columns(4).Locked = True

            ''Shift column is shown only when shifts are applicable
            If blnShiftApplicable Then
                sprpaymentSummary_Sheet1.Columns(4).Visible = True
            Else
                sprpaymentSummary_Sheet1.Columns(4).Visible = False
            End If

            ' Earnings start at column 6, right after the leading columns 0 to 5.
            intColumn = 6
            ' FBP columns are inserted in the attendance register starting at its current arrears
            ' column.
            intAttColStart = intAttArearsColumn

            ''The columns are taken from the records of the first financial year read
            Do While sqlReaderTPForms.Read()
                ' Only rows of the first year read are used; any row with a different year ends
                ' the loop through the Else branch below.
                If strSelyear = "-1" Then
                    strSelyear = sqlReaderTPForms("FinancialYear")
                End If

                If strSelyear = sqlReaderTPForms("FinancialYear") Then
                    ' A row adds an earnings item only when its SalaryDetails is non-blank. The
                    ' same row can still add a deduction further down.
                    If Trim(IIf(IsDBNull(sqlReaderTPForms("SalaryDetails")), "", sqlReaderTPForms("SalaryDetails"))) <> "" Then
                        ' Grows the sheet by one column once the write position reaches its last
                        ' column, before anything is written at intColumn.
                        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
                            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
                        End If

                        ' CTC items only join strCurrentPayAllowancesDeductions; they get no grid
                        ' column and no list entries.
                        If IIf(IsDBNull(sqlReaderTPForms("CTCApplicable")), False, sqlReaderTPForms("CTCApplicable")) = True Then
                            If strCurrentPayAllowancesDeductions = "" Then
                                strCurrentPayAllowancesDeductions = "[" + sqlReaderTPForms("SalaryDetails") + "]"
                            Else
                                strCurrentPayAllowancesDeductions = strCurrentPayAllowancesDeductions + ",[" + sqlReaderTPForms("SalaryDetails") + "]"
                            End If
                        Else

                            ' When blnDoNotShowBonusColumnInPaymentDetails is set, an item named
                            ' BONUS (any letter case, surrounding spaces ignored) is skipped
                            ' entirely. It gets no column, no structure entry and no list entries.
                            If Trim(UCase(sqlReaderTPForms("SalaryDetails"))) = "BONUS" And blnDoNotShowBonusColumnInPaymentDetails = True Then


                            Else
                                ' Items excluded from tax computation get only a structure entry
                                ' and no column.
                                If IIf(IsDBNull(sqlReaderTPForms("DonotInCludeInTaxComputation")), False, sqlReaderTPForms("DonotInCludeInTaxComputation")) = True Then
                                    '' Allowances not included in the tax computation are only kept in the structure string

                                    If strCurrentPayAllowancesDeductions = "" Then
                                        strCurrentPayAllowancesDeductions = "[" + sqlReaderTPForms("SalaryDetails") + "]"
                                    Else
                                        strCurrentPayAllowancesDeductions = strCurrentPayAllowancesDeductions + ",[" + sqlReaderTPForms("SalaryDetails") + "]"
                                    End If
                                Else
                                    ''showing only the required columns


                                    sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = sqlReaderTPForms("SalaryDetails")
                                    ' The row-1 header text set just above is the item name. It is
                                    ' reused as the select field, the dtHiddenCols key, the
                                    ' structure entry and the arrears label, so all of these
                                    ' follow SalaryDetails exactly.
                                    sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
                                    sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
                                    sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True

                                    ' For non-admin users a column is hidden when its name appears
                                    ' in dtHiddenCols; for admin users it is always shown.
                                    If blnAdminLevel = False Then
                                        '' Checking for if the column is to be shown or hidden 
                                        '' For Super Admin column is visible
                                        If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text + "'").Length > 0 Then
                                            sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                                        End If
                                    Else
                                        ''Column Will Always be Visible for superadmin
                                        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
                                    End If

                                    ''Adds the Select Income query String with the FieldName
                                    strSelectIncome = strSelectIncome & ",[" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                                    '' Adds the FieldName in the structure variable
                                    If strCurrentPayAllowancesDeductions = "" Then
                                        strCurrentPayAllowancesDeductions = "[" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                                    Else
                                        strCurrentPayAllowancesDeductions = strCurrentPayAllowancesDeductions & ",[" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                                    End If
                                    sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True

                                    ''For Setting the Visibility of the PF Column
                                    sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Tag = IIf(IIf(IsDBNull(sqlReaderTPForms("PFApplicable")), False, sqlReaderTPForms("PFApplicable")) = True, 1, 0)
                                    ' Header Tags store per-column flags as 1 or 0, with null
                                    ' flags counted as 0. Row 1 holds PFApplicable (set on the
                                    ' line above) and row 2 holds ComputeESICON.
                                    sprpaymentSummary_Sheet1.ColumnHeader.Cells(2, intColumn).Tag = IIf(IIf(IsDBNull(sqlReaderTPForms("ComputeESICON")), False, sqlReaderTPForms("ComputeESICON")) = True, 1, 0)
                                    '' Setting Allowances and deductions structure popup with allowance and deduction from the employee structure
                                    If sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text <> "Basic Pay*" Then
                                        ' Basic Pay* is left out of the Allowances list, but it
                                        ' still gets a column and a structure entry.
                                        Allowances.Add(sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text)
                                    End If
                                    '' used for the fixed / variable settings for the allowance
                                    If IIf(IsDBNull(sqlReaderTPForms("FixedAllowanceStatus")), False, sqlReaderTPForms("FixedAllowanceStatus")) = True Then
                                        ' A column Tag of 1 marks a fixed allowance. The variable
                                        ' branch below sets the same Tag, so 1 means fixed or
                                        ' variable and an untouched Tag means neither.
                                        sprpaymentSummary_Sheet1.Columns(intColumn).Tag = 1
                                    End If
                                    ''for filling the allowance array, Pt has to be paid independently of Gross
                                    If IIf(IsDBNull(sqlReaderTPForms("PTApplicable")), False, sqlReaderTPForms("PTApplicable")) = True Then
                                        ' PTAllowances, LeaveEncashmentAllowances and
                                        ' ESICAllowances collect the names of items whose matching
                                        ' flag is set, in the order the rows were read.
                                        PTAllowances.Add(sqlReaderTPForms("SalaryDetails"))
                                    End If
                                    If IIf(IsDBNull(sqlReaderTPForms("ComputeLeaveEncashmentOn")), False, sqlReaderTPForms("ComputeLeaveEncashmentOn")) = True Then
                                        LeaveEncashmentAllowances.Add(sqlReaderTPForms("SalaryDetails"))
                                    End If

                                    '' To Accomodate Type for each Header Column
                                    sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Tag = IIf(IsDBNull(sqlReaderTPForms("AllType")), "", sqlReaderTPForms("AllType"))
                                    ''checking if allowance is variable or not
                                    If IIf(IsDBNull(sqlReaderTPForms("AllowanceVariable")), False, sqlReaderTPForms("AllowanceVariable")).ToString() = "True" Then
                                        ' intColumn is at least 6 here, so intVariableAllowanceEnd
                                        ' goes up by one for each variable item, while
                                        ' intVariableAllowanceStart ends up holding the last
                                        ' variable column.
                                        intVariableAllowanceStart = intColumn
                                        If intVariableAllowanceStart = 0 Then
                                            intVariableAllowanceEnd = intVariableAllowanceStart
                                        Else
                                            intVariableAllowanceEnd = intVariableAllowanceEnd + 1
                                        End If
                                        sprpaymentSummary_Sheet1.Columns(intColumn).Tag = 1
                                        ''Creates a ArrayList with the variable allowances and their variable status
                                        strAllowances.Add(IIf(IsDBNull(sqlReaderTPForms("SalaryDetails")), "", sqlReaderTPForms("SalaryDetails")) + "&" + IIf(IsDBNull(sqlReaderTPForms("AllowanceVariable")), False, sqlReaderTPForms("AllowanceVariable")).ToString())
                                    End If

                                    ''Alowances ESIC Details added to the Arraylist
                                    If IIf(IsDBNull(sqlReaderTPForms("ComputeESICON")), False, sqlReaderTPForms("ComputeESICON")) = True Then
                                        ESICAllowances.Add(sqlReaderTPForms("SalaryDetails"))
                                    End If


                                    ''FOR ARREARS GRID
                                    If intArrearColumnCount >= sprArrears_Sheet1.ColumnCount - 1 Then
                                        ' The arrears grid grows by one column once its write
                                        ' position reaches its last column.
                                        sprArrears_Sheet1.ColumnCount = sprArrears_Sheet1.ColumnCount + 1
                                    End If
                                    ' Each arrears column mirrors its earnings column, taking the
                                    ' same name as its label, the amount cell type, and the
                                    ' earnings column's preferred width.
                                    sprArrears_Sheet1.Columns(intArrearColumnCount).Label = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text
                                    sprArrears_Sheet1.Columns(intArrearColumnCount).CellType = nCol
                                    sprArrears_Sheet1.Columns(intArrearColumnCount).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
                                    ' The arrears column Tag is built as text in steps: the PF
                                    ' flag, an ampersand, and then a 1 when the earnings column is
                                    ' fixed or variable. For example, an item that is
                                    ' PF-applicable and variable gives "1&1", and an item that is
                                    ' neither gives "0&".
                                    sprArrears_Sheet1.Columns(intArrearColumnCount).Tag = 0
                                    If sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Tag = 1 Then
                                        sprArrears_Sheet1.Columns(intArrearColumnCount).Tag = 1
                                    End If
                                    sprArrears_Sheet1.Columns(intArrearColumnCount).Tag = sprArrears_Sheet1.Columns(intArrearColumnCount).Tag.ToString() & "&"

                                    ' The arrears header column Tag likewise holds the ESIC flag
                                    ' followed by an ampersand, e.g. "1&" for an item with
                                    ' ComputeESICON set.
                                    sprArrears_Sheet1.ColumnHeader.Columns(intArrearColumnCount).Tag = 0
                                    If sprpaymentSummary_Sheet1.ColumnHeader.Cells(2, intColumn).Tag = 1 Then
                                        sprArrears_Sheet1.ColumnHeader.Columns(intArrearColumnCount).Tag = 1
                                    End If
                                    sprArrears_Sheet1.ColumnHeader.Columns(intArrearColumnCount).Tag = sprArrears_Sheet1.ColumnHeader.Columns(intArrearColumnCount).Tag.ToString() & "&"

                                    ''code to check if the Allowances are Estlab or Variable
                                    If sprpaymentSummary_Sheet1.Columns(intColumn).Tag = 1 Then
                                        ' Both operands are strings here, so + appends the
                                        ' character 1 instead of adding a number.
                                        sprArrears_Sheet1.Columns(intArrearColumnCount).Tag = sprArrears_Sheet1.Columns(intArrearColumnCount).Tag + 1.ToString()
                                    End If
                                    Dim dr As DataRow


                                    dr = dtADDetails.NewRow

                                    dr("SalaryDetails") = sqlReaderTPForms("SalaryDetails")
                                    ' Null values fall back to defaults: the evaluation criteria
                                    ' and condition value become 0, the two paid values become -1,
                                    ' and the FBP flags become False.
                                    dr("AllowanaceEvaluationCriteria") = IIf(IsDBNull(sqlReaderTPForms("AllowanaceEvaluationCriteria")), 0, sqlReaderTPForms("AllowanaceEvaluationCriteria"))
                                    dr("AllDayPerCondnValue") = IIf(IsDBNull(sqlReaderTPForms("AllDayPerCondnValue")), 0, sqlReaderTPForms("AllDayPerCondnValue"))
                                    dr("IdDayPerMatchPaidValue") = IIf(IsDBNull(sqlReaderTPForms("IdDayPerMatchPaidValue")), -1, sqlReaderTPForms("IdDayPerMatchPaidValue"))
                                    dr("ElseDayPerMatchPaidValue") = IIf(IsDBNull(sqlReaderTPForms("ElseDayPerMatchPaidValue")), -1, sqlReaderTPForms("ElseDayPerMatchPaidValue"))
                                    dr("FBPApplicable") = IIf(IsDBNull(sqlReaderTPForms("FBPApplicable")), False, sqlReaderTPForms("FBPApplicable"))
                                    dr("FBPCarryForward") = IIf(IsDBNull(sqlReaderTPForms("FBPCarryForward")), False, sqlReaderTPForms("FBPCarryForward"))

                                    dtADDetails.Rows.Add(dr)

                                    ' Both position counters advance only for items that received
                                    ' a column, which keeps the arrears columns in the same order
                                    ' as the earnings columns.
                                    intArrearColumnCount = intArrearColumnCount + 1

                                    intColumn = intColumn + 1

                                    ' When FBP is switched on for the form, an FBP item also gets
                                    ' a column inserted in the attendance register, and its
                                    ' "<name> FBP" field joins the select list. Each insert shifts
                                    ' later register columns to the right, so intAttColStart
                                    ' advances and the arrears indexes are moved after the loop.
                                    If IIf(IsDBNull(sqlReaderTPForms("FBPApplicable")), False, sqlReaderTPForms("FBPApplicable")) = True And blnFBPActivated = True Then

                                        sprAttaindenceReg_Sheet1.Columns.Add(intAttColStart, 1)
                                        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intAttColStart).Text = sqlReaderTPForms("SalaryDetails")
                                        sprAttaindenceReg_Sheet1.Columns(intAttColStart).CellType = nColTwoDecimal
                                        sprAttaindenceReg_Sheet1.Columns(intAttColStart).Width = sprAttaindenceReg_Sheet1.Columns(intAttColStart).GetPreferredWidth()
                                        strSelectIncome = strSelectIncome + ",[" + sqlReaderTPForms("SalaryDetails") + " FBP]"

                                        intAttColStart = intAttColStart + 1

                                    End If


                                End If
                            End If

                        End If
                    End If

                    ' A row with non-blank DeductionDetails adds the deduction name and its type
                    ' and mode entry at matching indexes, whatever happened to its earnings part.
                    If Trim(IIf(IsDBNull(sqlReaderTPForms("DeductionDetails")), "", sqlReaderTPForms("DeductionDetails"))) <> "" Then
                        '' Addining the Dedutions in the dedutions deduction arrary list.
                        Deductions.Add(sqlReaderTPForms("DeductionDetails"))

                        '' addin the D or T to the array 
                        ALLArray.Add(IIf(IsDBNull(sqlReaderTPForms("DedType")), "", sqlReaderTPForms("DedType")) + "&" + IIf(IsDBNull(sqlReaderTPForms("DedMode")), False, sqlReaderTPForms("DedMode")).ToString())

                    End If
                Else
                    ' Leaves the loop at the first row whose year differs from the captured one.
                    Exit Do
                End If

            Loop

            ' Once FBP columns have been inserted, the FBP Allowances title spans them and the
            ' arrears column moves past them. For example, with arrears at 20 and two FBP items,
            ' columns 20 and 21 are inserted, the span is 2, arrears moves to 22, and a nonzero
            ' leave-encashment column becomes 23.
            If intAttColStart > intAttArearsColumn Then
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intAttArearsColumn).Text = "FBP Allowances"
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intAttArearsColumn).ColumnSpan = intAttColStart - intAttArearsColumn
                intAttArearsColumn = intAttColStart
                ' The leave-encashment column is kept one past the arrears column; a value of 0
                ' means it is not in use and it is left unchanged.
                If intAttLeaveEncashmentColumn > 0 Then intAttLeaveEncashmentColumn = (intAttArearsColumn) + 1
            End If

            'Allowances
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 6).ColumnSpan = intColumn - 6
            ' For example, four earnings columns occupy 6 to 9, so the title at column 6 spans 4
            ' and Gross Salary lands at column 10.
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, 6).Text = "Earnings"

            ''GROSS SALARY 
            '************************************************************
            intGrossSalaryColumn = intColumn
            ' Gross Salary sits right after the last earnings column, and its index is published
            ' in intGrossSalaryColumn.
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Gross Salary"
            sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
            sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
            sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
            sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
            strSelectIncome = strSelectIncome + ",GrossSalary"

            ' Single-level columns such as this one are checked against dtHiddenCols by their
            ' row-0 title rather than a row-1 name.
            If blnAdminLevel = False Then
                ''Checking the Gross and Net Salaray 
                ''if HIdden , it checks for the hidden column and then hides the column
                If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                    sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                End If
            End If
            intColumn = intColumn + 1

        End If
        ' The reader is closed before the register and deduction columns are built. CleanUp closes
        ' it again, which SqlDataReader allows.
        sqlReaderTPForms.Close()

        intMovingCol = intAttArearsColumn
        ' Variable allowances get attendance-register columns after the FBP group. Every
        ' strAllowances entry was added with True after the ampersand, so each one passes the
        ' leading-T test.
        For intCounter = 0 To strAllowances.Count - 1

            If Microsoft.VisualBasic.Left(Split(strAllowances(intCounter), "&")(1), 1) = "T" Then
                sprAttaindenceReg_Sheet1.Columns.Add(intMovingCol, 1)
                sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intMovingCol).Text = Split(strAllowances(intCounter), "&")(0)
                ' When FeaturesCollection holds a feature whose ID equals EncryptString(24), two
                ' allowances are treated specially. An Attendance Allowance column is hidden and
                ' locked, and Production Allowance gets a longer caption while its original name
                ' is kept in the header Tag.
                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(24) & "'").Length > 0 Then
                    If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intMovingCol).Text = "Attendance Allowance" Then
                        sprAttaindenceReg_Sheet1.Columns(intMovingCol).Visible = False
                        sprAttaindenceReg_Sheet1.Columns(intMovingCol).Locked = True
                    ElseIf sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intMovingCol).Text = "Production Allowance" Then
                        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intMovingCol).Text = "Production Allowance (Efficiency)"
                        sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intMovingCol).Tag = "Production Allowance"
                        sprAttaindenceReg_Sheet1.Columns(intMovingCol).Width = sprAttaindenceReg_Sheet1.Columns(intMovingCol).GetPreferredWidth()
                    End If
                End If
                sprAttaindenceReg_Sheet1.Columns(intMovingCol).CellType = nCol
                ' The width is recomputed after any relabelling, so a longer caption is measured.
                sprAttaindenceReg_Sheet1.Columns(intMovingCol).Width = sprAttaindenceReg_Sheet1.Columns(intMovingCol).GetPreferredWidth()
                intMovingCol = intMovingCol + 1
            End If
        Next
        ' The same regrouping as for FBP happens here. The Other Variable Allowance title spans
        ' the inserted columns, intAttVariableAllowanceColumnStart records where they begin, and
        ' the arrears and leave-encashment indexes move past them.
        If intMovingCol > intAttArearsColumn Then

            intAttVariableAllowanceColumnStart = intAttArearsColumn

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intAttVariableAllowanceColumnStart).Text = "Other Variable Allowance"

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intAttVariableAllowanceColumnStart).ColumnSpan = intMovingCol - intAttVariableAllowanceColumnStart

            intAttArearsColumn = intMovingCol
            If intAttLeaveEncashmentColumn > 0 Then intAttLeaveEncashmentColumn = (intAttArearsColumn) + 1
        End If

        ''Deductions
        intAttMovingCol = intAttArearsColumn
        ' Stays 0 when no deduction is entered through attendance.
        intVariableDeductionColumnStart = 0
        intColumn = intColumn
        ' The deductions title cell spans only one row, so the deduction names sit in row 1
        ' beneath it.
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 1
        ' intFinancialyear here holds the first deduction column; it later becomes
        ' intDeductionColumnStart and anchors the Deductions title.
        intFinancialyear = intColumn
        '' HERE FOR THE COLUMNS THAT ARE NOT IN THE EMPLOYEE STRUCTURE DEDUCTIONS SUCH AS PF/ ESIC / PT  ARE ADDED
        If Deductions.Count > 0 Then
            ' Each structure deduction gets a locked amount column, a bracketed select field and a
            ' structure entry, in the order the rows were read.
            For intCounter2 = 0 To Deductions.Count - 1
                If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
                    sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
                End If
                sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = Deductions.Item(intCounter2)
                sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
                sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
                strSelectIncome = strSelectIncome + ",[" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                If strCurrentPayAllowancesDeductions = "" Then
                    strCurrentPayAllowancesDeductions = "[" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                Else
                    strCurrentPayAllowancesDeductions = strCurrentPayAllowancesDeductions & ",[" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text & "]"
                End If

                ''For the columns which are not hidden
                If blnAdminLevel = False Then
                    '' Checking for if the column is to be shown or hidden 
                    '' For Super Admin column is visible
                    If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text + "'").Length > 0 Then
                        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                    End If
                End If
                sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
                ''Code to set the variable or estlab as in the all array 
                sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Tag = Split(ALLArray(intCounter2), "&")(0).ToString()
                ' The row-1 header Tag of a deduction holds its DedType. A mode that starts with T
                ' (such as True) also inserts an attendance-register column and sets the summary
                ' column Tag to 1, while a null DedMode becomes False and gets neither.
                If Microsoft.VisualBasic.Left(Split(ALLArray(intCounter2), "&")(1), 1) = "T" Then

                    sprAttaindenceReg_Sheet1.Columns.Add(intAttMovingCol, 1)
                    sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intAttMovingCol).Text = Deductions.Item(intCounter2)
                    sprAttaindenceReg_Sheet1.Columns(intAttMovingCol).CellType = nCol
                    sprAttaindenceReg_Sheet1.Columns(intAttMovingCol).Width = sprAttaindenceReg_Sheet1.Columns(intAttMovingCol).GetPreferredWidth()
                    sprpaymentSummary_Sheet1.Columns(intColumn).Tag = 1
                    intAttMovingCol = intAttMovingCol + 1

                End If

                intColumn = intColumn + 1
            Next

        End If

        ' The Other Deduction title spans the register columns inserted for deductions, and the
        ' arrears and leave-encashment indexes move past them, as in the groups above.
        If intAttMovingCol > intAttArearsColumn Then
            intVariableDeductionColumnStart = intAttArearsColumn

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intVariableDeductionColumnStart).Text = "Other Deduction"

            sprAttaindenceReg_Sheet1.ColumnHeader.Cells(0, intVariableDeductionColumnStart).ColumnSpan = intAttMovingCol - intVariableDeductionColumnStart

            intAttArearsColumn = intAttMovingCol
            If intAttLeaveEncashmentColumn > 0 Then intAttLeaveEncashmentColumn = (intAttArearsColumn) + 1
        End If

        intDeductionColumnStart = intFinancialyear

        ' PF, VPF, ESIC and PT always follow the structure deductions under the same Deductions
        ' title, with their indexes kept in intPFColumn, intVPFColumn, intESICColumn and
        ' intPTColumn.
        intPFColumn = intColumn
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
        End If

        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "PF"
        'set pf column as visible
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        strSelectIncome = strSelectIncome + ",PF"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intColumn = intColumn + 1

        ' Columns.Add inserts a new column at intColumn when the sheet has no column at that index
        ' yet.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If

        ' VPF gets no number cell type here, and it is forced visible again near the end of the
        ' routine.
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "VPF"
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        strSelectIncome = strSelectIncome + ",VPF"
        intVPFColumn = intColumn
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
        End If

        ' Labelled ESIC Fund, but it selects the ESIC field.
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "ESIC Fund"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        strSelectIncome = strSelectIncome + ",ESIC"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intESICColumn = intColumn
        intColumn = intColumn + 1


        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 3
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text = "PT"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        strSelectIncome = strSelectIncome + ",PT"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True

        ' PT closes the deductions block, so intPTColumn is the last column under the Deductions
        ' title.
        intPTColumn = intColumn

        ' For example, with deductions starting at column 11 and two structure items, PF is at 13,
        ' VPF at 14, ESIC at 15 and PT at 16, so the title spans (16 - 11) + 1 = 6 columns.
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intFinancialyear).Text = "Deductions"
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intFinancialyear).ColumnSpan = (intColumn - intFinancialyear) + 1

        ''SALARY AFTER DEDUCTION 
        '************************************************************************
        intColumn = intColumn + 1
        ' Columns from here on are single-level titles without a group. Each stores its index in a
        ' form field and is matched against dtHiddenCols by its row-0 title.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 3
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Salary After Deduction"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        strSelectIncome = strSelectIncome + ",SalaryAfterDeduction"
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intSalaryAfterDeduction = intColumn

        ''Loan Installment 
        '************************************************************************
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If

        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 3
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Loan Installment"
        ' Loan Installment is locked and selected as LoanInstallment, and its index goes to
        ' intLoanColumn.
        intLoanColumn = intColumn
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        strSelectIncome = strSelectIncome + ",LoanInstallment"

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        ''Loan Installment Button
        Dim LoanButtonCellType As ButtonCellType = New ButtonCellType()
        LoanButtonCellType.ButtonColor = Color.CadetBlue
        LoanButtonCellType.TextColor = Color.White


        LoanButtonCellType.Text = "Details"
        '************************************************************************

        ''TDS 
        '************************************************************************
        intColumn = intColumn + 1
        ' TDS keeps the sheet's default cell type and width.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "TDS"
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        strSelectIncome = strSelectIncome + ",TDS"

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intTDSColumn = intColumn

        ''NET SALARY
        '************************************************************************
        intColumn = intColumn + 1
        ' Net Salary's index is kept in intNetsalaryColumn.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Net Salary"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True

        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        strSelectIncome = strSelectIncome + ",NetSalary"

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intNetsalaryColumn = intColumn

        ' Overtime is added only when blnShowOvertimeColumn is set, so intOvertimeColumn is
        ' updated only in that case.
        If blnShowOvertimeColumn Then
            ''OVERTIME
            '************************************************************************
            intColumn = intColumn + 1
            If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
                sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
            End If
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Overtime"
            sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
            sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
            sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
            strSelectIncome = strSelectIncome + ",Overtime"

            If blnAdminLevel = False Then
                ''Checking the Gross and Net Salaray 
                ''if HIdden , it checks for the hidden column and then hides the column
                If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                    sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                End If
            End If
            intOvertimeColumn = intColumn
        End If


        ' Special commission appears only when SpecialCommissionApplicable is set. Its title is
        ' the text in strSpecialAll, and its select field is SpecialCommission.
        If SpecialCommissionApplicable = True Then
            ''FEES
            '************************************************************************
            intColumn = intColumn + 1
            If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
                sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
            End If
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = strSpecialAll
            sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
            sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
            sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
            sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
            strSelectIncome = strSelectIncome + ",SpecialCommission"

            If blnAdminLevel = False Then
                ''Checking the Gross and Net Salaray 
                ''if HIdden , it checks for the hidden column and then hides the column
                If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                    sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                End If
            End If
            intCommissionPayableColumn = intColumn
        End If

        ''Special Deduction Column
        If SpecialDeductionApplicable = True Then
            ''FEES
            '************************************************************************
            intColumn = intColumn + 1
            ' The special deduction column is titled from strSpecialDeduction and adds no field to
            ' the select list.
            If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
                sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
            End If

            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
            sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = strSpecialDeduction
            sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
            sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
            sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
            sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
            If blnAdminLevel = False Then
                ''Checking the Gross and Net Salaray 
                ''if HIdden , it checks for the hidden column and then hides the column
                If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                    sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
                End If
            End If
            intSpecialDeductionPayable = intColumn
        End If

        ''ADVANCE
        '************************************************************************
        intColumn = intColumn + 1
        ' Advance is selected as Advance, and its index is kept in intAdvanceColumn.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Advance"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        strSelectIncome = strSelectIncome + ",Advance"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intAdvanceColumn = intColumn

        ''No Of Leave Encased
        '***********************************************************************
        intColumn = intColumn + 1
        ' The count and the amount of encashed leave are separate columns, selected as
        ' EncashedLeave and LeaveEncashment; only the amount column's index is stored.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "No.Of Leave Encashed"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        strSelectIncome = strSelectIncome + ",EncashedLeave"

        'LEAVE ENCASHED
        '************************************************************************
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Leave Encashment"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        strSelectIncome = strSelectIncome + ",LeaveEncashment"

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intLeaveEncashmentColumn = intColumn

        ''SALARY PAYABLE
        '************************************************************************
        intColumn = intColumn + 1
        ' Salary Payable's index is kept in intSalaryPayable.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Salary Payable"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        strSelectIncome = strSelectIncome + ",SalaryPayable"

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intSalaryPayable = intColumn

        ''PAYMENT MODE
        '************************************************************************
        intColumn = intColumn + 1
        ' Payment Mode is not locked and uses the editable combo built at the start, so a user can
        ' pick one of the four modes or type another.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Payment Mode"
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = IncomePayMode

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intPaymentModeColumn = intColumn

        ''PAYMENT DATE
        '************************************************************************
        intColumn = intColumn + 1
        ' Payment Date is not locked, is centred, and adds no select field.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Payment Date"
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
        sprpaymentSummary_Sheet1.Columns(intColumn).Visible = True
        sprpaymentSummary_Sheet1.Columns(intColumn).HorizontalAlignment = CellHorizontalAlignment.Center

        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intPaymentDateColumn = intColumn

        ''TDS COMPUTED
        '************************************************************************
        intColumn = intColumn + 1
        ' The columns from TDSComputed through Lay Off are hidden for everyone by the block near
        ' the end. Of these, only Surcharge, Education Cess, TAX and the two housing-loan columns
        ' add select fields.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "TDSComputed"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intTDSCalculated = intColumn

        ''ADVANCE COMPUTED
        '************************************************************************
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Advance Computed"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intAdvanceCalculated = intColumn

        ''Surcharge COMPUTED
        '************************************************************************

        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Surcharge"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        strSelectIncome = strSelectIncome + ",Surcharge"
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intSurchargeColumn = intColumn

        ''Education Cess  COMPUTED
        '************************************************************************
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Education Cess"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        strSelectIncome = strSelectIncome + ",EduCess"
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intEducationCessColumn = intColumn
        '' Tax COMPUTED
        '************************************************************************
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "TAX"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = 100
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        strSelectIncome = strSelectIncome + ",TAX"
        intTaxColumn = intColumn

        ''For the Housing Loan Principle
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Housing Loan Principle"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        strSelectIncome = strSelectIncome + ",HousingLoanPrinciple"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intHousingLoanPrinciple = intColumn

        ''For the Housing Loan Interest
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Housing Loan Interest"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        strSelectIncome = strSelectIncome + ",HousingLoanInterest"
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intHousingLoanInterest = intColumn

        ''Paid Holidays
        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Paid Holidays"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intPaymentPaidHolidayCol = intColumn

        ''Lay off column

        intColumn = intColumn + 1
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount Then
            sprpaymentSummary_Sheet1.Columns.Add(intColumn, 1)
        End If

        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Lay Off"
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = nCol
        sprpaymentSummary_Sheet1.Columns(intColumn).Locked = True
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intPaymentLayOffCol = intColumn


        ''PAYMENT MADE
        '************************************************************************
        intColumn = intColumn + 1

        ' Payment Made is a centred checkbox column that is not locked and adds no select field.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Payment Made"
        Dim PayMade As New CheckBoxCellType()
        sprpaymentSummary_Sheet1.Columns(intColumn).CellType = PayMade
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
        sprpaymentSummary_Sheet1.Columns(intColumn).HorizontalAlignment = CellHorizontalAlignment.Center
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intPaymentMadeColumn = intColumn
        ''INSTRUMENT DETAIL
        '************************************************************************
        intColumn = intColumn + 1
        ' Instrument Details / Remarks keeps the default cell type, is not locked, and adds no
        ' select field.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Instrument Details / Remarks"
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If

        intInstrumentDetailColumn = intColumn

        ''USER ID
        '************************************************************************
        intColumn = intColumn + 1
        ' Last Modified By is the last summary column; its index, kept in intUserIDColumn, marks
        ' where the trimming below starts.
        If intColumn >= sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.ColumnCount = sprpaymentSummary_Sheet1.ColumnCount + 1
        End If
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).RowSpan = 2
        sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text = "Last Modified By"
        sprpaymentSummary_Sheet1.Columns(intColumn).Width = sprpaymentSummary_Sheet1.Columns(intColumn).GetPreferredWidth()
        If blnAdminLevel = False Then
            ''Checking the Gross and Net Salaray 
            ''if HIdden , it checks for the hidden column and then hides the column
            If dtHiddenCols.Select("ColName='" + sprpaymentSummary_Sheet1.ColumnHeader.Cells(0, intColumn).Text + "'").Length > 0 Then
                sprpaymentSummary_Sheet1.Columns(intColumn).Visible = False
            End If
        End If
        intUserIDColumn = intColumn

        '' Column setting for the formating of different columns
        sprpaymentSummary_Sheet1.Columns(intVPFColumn).Visible = True
        ' These assignments run after every dtHiddenCols check, so they take precedence. VPF is
        ' shown even if it is listed as hidden, and the computed, tax, housing-loan, paid-holiday
        ' and lay-off columns stay hidden even for admin users.
        sprpaymentSummary_Sheet1.Columns(intTDSCalculated).Visible = False
        sprpaymentSummary_Sheet1.Columns(intAdvanceCalculated).Visible = False
        sprpaymentSummary_Sheet1.Columns(intSurchargeColumn).Visible = False
        sprpaymentSummary_Sheet1.Columns(intEducationCessColumn).Visible = False
        sprpaymentSummary_Sheet1.Columns(intTaxColumn).Visible = False
        sprpaymentSummary_Sheet1.Columns(intHousingLoanPrinciple).Visible = False
        sprpaymentSummary_Sheet1.Columns(intHousingLoanInterest).Visible = False
        sprpaymentSummary_Sheet1.Columns(intPaymentPaidHolidayCol).Visible = False
        sprpaymentSummary_Sheet1.Columns(intPaymentLayOffCol).Visible = False

        ' Removes columns left over past the last one used. For example, with 45 columns and Last
        ' Modified By at 40, columns 41 to 44 are removed.
        If intColumn < sprpaymentSummary_Sheet1.ColumnCount - 1 Then
            sprpaymentSummary_Sheet1.RemoveColumns(intColumn + 1, sprpaymentSummary_Sheet1.ColumnCount - (intColumn + 1))
        End If


        ' Setting ColumnCount to intArrearColumnCount drops any spare column added while growing,
        ' and then PF and ESIC are appended. For example, three leading and four allowance columns
        ' give a count of 7, so PF goes at 7, ESIC at 8, and the final count is 9.
        sprArrears_Sheet1.ColumnCount = intArrearColumnCount

        sprArrears_Sheet1.ColumnCount = sprArrears_Sheet1.ColumnCount + 1
        sprArrears_Sheet1.Columns(sprArrears_Sheet1.ColumnCount - 1).Label = "PF"
        sprArrears_Sheet1.Columns(sprArrears_Sheet1.ColumnCount - 1).CellType = nCol
        sprArrears_Sheet1.ColumnCount = sprArrears_Sheet1.ColumnCount + 1
        sprArrears_Sheet1.Columns(sprArrears_Sheet1.ColumnCount - 1).Label = "ESIC"
        sprArrears_Sheet1.Columns(sprArrears_Sheet1.ColumnCount - 1).CellType = nCol

CleanUp:

        StrSql = Nothing
        sqlCmdTPForms = Nothing

        sqlReaderTPForms.Close()

        blnFormLoading = False
        Exit Sub

errHandler:
        ' Logs the error with the form and routine name; Resume CleanUp then clears the error
        ' state and runs the cleanup steps above.
        LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure - LoadPaymentSummaryStructure", True)
        Resume CleanUp
    End Sub

#End Region

End Class
